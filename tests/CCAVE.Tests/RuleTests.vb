''' <summary>The rules that the playing jobs rest on: data, exits, darkness and the creatures.</summary>
Public Class RuleTests
    ''' <summary>
    ''' Short name for the event log text, read by several tests below.
    ''' </summary>
    Private Shared Function Log(ByVal m As frmMain) As String
        Return Text(m, "rtxtEvent")
    End Function

    <Fact>
    Public Sub Game_data_is_read_through_the_jet_stand_in()
        Ui.Run(Sub()
                   Dim m As New frmMain
                   ' A bare form loaded with INITIALDATA is enough for the exit texts; the room
                   ' tables are checked after a new game.
                   m.INITIALDATA()
                   ' These values come through the OleDb classes that read tab-separated tables,
                   ' so they also check whole-number columns and file order.
                   Assert.Equal(24, pintTotalDirection)
                   Assert.Equal("Dense trees", pastrDirection(5))
                   Assert.Equal("The hinges are rusted solid.", pastrDirectExam(9))
                   m = NewGame()
                   Assert.Equal(71, pintTotalRoom(1))
                   ' Room 110's table lists north as 9, yet the exits test below finds north from
                   ' 110 stays in 110; south and east both lead to 52.
                   Assert.Equal({9, 52, 52, 0}, {paintNorth(1, 110), paintSouth(1, 110), paintEast(1, 110), paintWest(1, 110)})
                   Assert.Equal({1, 2, 4, 6, 0}, Enumerable.Range(1, 5).Select(Function(i) paintRoomItem(1, 15, i)).ToArray())
                   Assert.Equal({205, 209}, {paintRoomExam(1, 114, 1), paintRoomExam(1, 114, 2)})
                   Assert.Equal({1, 13, 18, 25, 30}, Enumerable.Range(1, 5).Select(Function(i) paintRoomOption(1, 17, i)).ToArray())
                   Assert.Equal("Fill a bottle with oil", pastrOption(20))
                   Assert.Equal("Junction of winding passages", pastrRoomDesc(17))
               End Sub)
    End Sub

    <Fact>
    Public Sub Exits_with_rules_go_where_the_code_sends_them()
        Ui.Run(Sub()
                   Dim m = NewGame()
                   ' North and south from room 17 land in one of several rooms, so twelve tries
                   ' sample each set.
                   For i As Integer = 1 To 12
                       Place(m, 17) : Go(m, "N")
                       Assert.Contains(paintPlayer(2), {19, 20, 21, 22, 23, 24, 28})
                       Place(m, 17) : Go(m, "S")
                       Assert.Contains(paintPlayer(2), {19, 20, 22, 23, 24, 25, 26})
                   Next
                   ' Each case starts from a fixed room; the last six keep the player where they
                   ' are.
                   For Each c In {New With {.From = 17, .Way = "W", .To_ = 91}, New With {.From = 35, .Way = "N", .To_ = 17},
                                  New With {.From = 35, .Way = "S", .To_ = 89}, New With {.From = 89, .Way = "W", .To_ = 35},
                                  New With {.From = 78, .Way = "E", .To_ = 33}, New With {.From = 123, .Way = "E", .To_ = 24},
                                  New With {.From = 127, .Way = "E", .To_ = 112}, New With {.From = 112, .Way = "W", .To_ = 127},
                                  New With {.From = 48, .Way = "E", .To_ = 80}, New With {.From = 80, .Way = "W", .To_ = 48},
                                  New With {.From = 20, .Way = "N", .To_ = 20}, New With {.From = 20, .Way = "E", .To_ = 20},
                                  New With {.From = 40, .Way = "S", .To_ = 40}, New With {.From = 64, .Way = "S", .To_ = 64},
                                  New With {.From = 110, .Way = "N", .To_ = 110}, New With {.From = 32, .Way = "W", .To_ = 32}}
                       Place(m, c.From) : Go(m, c.Way)
                       Assert.True(c.To_ = paintPlayer(2), c.From & c.Way & " went to " & paintPlayer(2))
                   Next
                   ' One of the refused moves above leaves this hint in the log.
                   Assert.Contains("perhaps the door needs some lubrication", Log(m))
                   ' Carrying item 15 blocks east from room 48, which led to 80 above; item 11
                   ' blocks north from 18, and the clam, item 12, cannot go south from 6.
                   Place(m, 48, 15) : Go(m, "E")
                   Assert.Equal(48, paintPlayer(2))
                   Place(m, 18, 11) : Go(m, "N")
                   Assert.Equal(18, paintPlayer(2))
                   Place(m, 6, 12) : Go(m, "S")
                   Assert.Equal(6, paintPlayer(2))
                   Assert.Contains("You can't fit this five-foot clam", Log(m))
                   ' East from room 9 is fatal; the Ok set before the step acknowledges its
                   ' message box.
                   Place(m, 9) : Ok() : Go(m, "E")
                   Assert.True(pblnGameOver)
               End Sub)
    End Sub

    <Fact>
    Public Sub Dark_rooms_need_the_lit_lamp_carried_or_lying_there()
        Ui.Run(Sub()
                   Dim m = NewGame()
                   ' Item 2 alone leaves room 114 dark: both the room title and the exit labels
                   ' read Pitch Dark.
                   Place(m, 114, 2)
                   Assert.Equal("Pitch Dark", Text(m, "lblDesc"))
                   Assert.Equal("Pitch Dark", Text(m, "lblNorth"))
                   Use(m, 2)
                   Assert.Equal("Below the grate", Text(m, "lblDesc"))
                   ' Using item 2 left the player carrying item 3, dropped here; the room stays
                   ' lit with item 3 lying in it.
                   Drop(m, 3)
                   Assert.Equal("Below the grate", Text(m, "lblDesc"))
                   Place(m, 43)
                   Assert.Equal("Sunlit grotto", Text(m, "lblDesc"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Snake_sleeps_to_the_flute_and_flees_the_bird()
        Ui.Run(Sub()
                   Dim m = NewGame()
                   Place(m, 33, 3, 9, 18)
                   ' Both south and west are refused at first.
                   Go(m, "SW")
                   Assert.Equal(33, paintPlayer(2))
                   ' Item 9 sets state 1 to 1 but south stays shut; item 18 then moves it to 2,
                   ' changes room 33's first option to 3, leaves the bird in the room and opens
                   ' south to 45.
                   Use(m, 9)
                   Assert.Equal(1, paintSpecial(1))
                   Go(m, "S")
                   Assert.Equal(33, paintPlayer(2))
                   Use(m, 18)
                   Assert.Equal(2, paintSpecial(1))
                   Assert.Equal(3, paintRoomOption(1, 33, 1))
                   Assert.True(Lies(18, 33))
                   Go(m, "S")
                   Assert.Equal(45, paintPlayer(2))
                   paintSpecial(1) = 0
                   ' With state 1 back at 0, using the bird is fatal, so the Ok for the death
                   ' message is set up before pressing Use.
                   Place(m, 33, 3, 18) : Reply(InventorySlot(18)) : Ok() : Press(m, "btnUseItem")
                   Assert.True(pblnGameOver)
               End Sub)
    End Sub

    <Fact>
    Public Sub Troll_takes_the_eggs_and_flees_the_bear()
        Ui.Run(Sub()
                   Dim m = NewGame()
                   ' North from 83 stays shut until item 23 is used, setting state 4 to 1; silver
                   ' item 33 is turned down.
                   Place(m, 83, 3, 33, 23, 29)
                   Go(m, "N")
                   Assert.Equal(83, paintPlayer(2))
                   Use(m, 33)
                   Assert.Contains("I am not interested in anything made of silver!", Log(m))
                   Use(m, 23)
                   Assert.Equal(1, paintSpecial(4))
                   Go(m, "N")
                   Assert.Equal(71, paintPlayer(2))
                   ' From room 71 the way back south stays shut until item 29 is used, which
                   ' leaves it there with state 2.
                   Go(m, "S")
                   Assert.Equal(71, paintPlayer(2))
                   Use(m, 29)
                   Assert.Equal(2, paintSpecial(4))
                   Assert.True(Lies(29, 71))
                   Go(m, "S")
                   Assert.Equal(83, paintPlayer(2))
               End Sub)
    End Sub

    <Fact>
    Public Sub Bear_is_fed_then_freed_or_eats_the_unwary()
        Ui.Run(Sub()
                   Dim m = NewGame()
                   Place(m, 57, 3, 1, 6)
                   ' Item 6 changes room 57's first examine entry to 225; item 1 then sets state 5
                   ' to 2 and leaves items 31 and 29 in the room.
                   Use(m, 6)
                   Assert.Equal(225, paintRoomExam(1, 57, 1))
                   Use(m, 1)
                   Assert.Equal(2, paintSpecial(5))
                   Assert.True(Lies(31, 57) And Lies(29, 57))
                   Pick(m, 29)
                   Assert.Equal(3, paintSpecial(5))
                   m = NewGame()
                   ' In a fresh game without item 6 used first, using item 1, in slot 2, ends the
                   ' game.
                   Place(m, 57, 3, 1) : Reply(2) : Ok() : Press(m, "btnUseItem")
                   Assert.True(pblnGameOver)
               End Sub)
    End Sub

    <Fact>
    Public Sub Dragon_blocks_the_east_until_killed()
        Ui.Run(Sub()
                   Dim m = NewGame()
                   Place(m, 77, 3)
                   ' East is refused until option 1 kills the dragon, which sets the first examine
                   ' entry to 219, leaves item 14 in room 77 and hides the button.
                   Go(m, "E")
                   Assert.Equal(77, paintPlayer(2))
                   Opt(m, 1)
                   Assert.Equal(219, paintRoomExam(1, 77, 1))
                   Assert.True(Lies(14, 77))
                   Assert.False(Ui.Find(Of Button)(m, "btnOpt1").Visible)
                   Go(m, "E")
                   Assert.Equal(78, paintPlayer(2))
               End Sub)
    End Sub

    <Fact>
    Public Sub Items_used_away_from_their_place_give_their_plain_reply()
        Ui.Run(Sub()
                   Dim m = NewGame()
                   Place(m, 36, 8, 1, 3, 4, 6, 33, 26, 28, 32, 34, 9)
                   For Each item In {8, 1, 3, 4, 6, 33, 26, 28, 32, 34, 9}
                       Use(m, item)
                   Next
                   Dim events = Log(m)
                   For Each expected In {"It is of no use here.", "You find the keys of no use here.", "You switch off the brass lamp.",
                                      "There is no particular use of bottled water here.", "You sample some food",
                                      "It seems that there is no particular use of oil", "You are merely creating some wind",
                                      "The knife is of no use here.", "A soothing melodies tune"}
                       Assert.Contains(expected, events)
                   Next
                   ' Items 2 and 5 were never placed, so some of these uses swap one item for
                   ' another.
                   Assert.True(Carries(2) And Carries(5) And Carries(6) And Carries(26) And Carries(34))
                   Place(m, 36, 18, 29, 23)
                   ' The bird and bear are set down in room 36 when used, while item 23 stays
                   ' carried.
                   Use(m, 18) : Use(m, 29) : Use(m, 23)
                   Assert.True(Lies(18, 36) And Lies(29, 36))
                   Assert.True(Carries(23))
               End Sub)
    End Sub
End Class
