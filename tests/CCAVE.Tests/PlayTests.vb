''' <summary>The playing jobs of a new game, each through frmMain's own buttons and dialogs.</summary>
Public Class PlayTests
    <Fact>
    Public Sub Walking_takes_open_exits_and_refuses_closed_ones()
        Ui.Run(Sub()
                   ' The move count is set to 99 before the new game, so the 5 checked at the end
                   ' shows the game restarts it; the refused step north is counted with the other
                   ' four.
                   pintMove = 99
                   Dim m = NewGame()
                   Go(m, "N")
                   ' North from the starting room 14 reaches Hilltop, room 2, which is 12 lower on
                   ' the 12-wide grid.
                   Assert.Equal("Hilltop", Text(m, "lblDesc"))
                   Go(m, "N")
                   Assert.Equal(2, paintPlayer(2))
                   ' Carriage returns are stripped so the check holds whether the box ends lines
                   ' with CR LF or LF alone.
                   Assert.EndsWith("You can't go there." & vbLf, Text(m, "rtxtEvent").Replace(vbCr, ""))
                   Go(m, "SWE")
                   Assert.Equal(14, paintPlayer(2))
                   Assert.Equal(5, pintMove)
                   ' The 30 points match ten for each distinct room seen: 14, 2 and 13.
                   Assert.Equal(30, paintPlayer(3))
               End Sub)
    End Sub

    <Fact>
    Public Sub Pick_up_cancel_nothing_full_hands_and_the_bird()
        Ui.Run(Sub()
                   Dim m = NewGame()
                   Press(m, "btnPick")
                   Assert.Contains("nothing in this room that can be picked up", Text(m, "rtxtEvent"))
                   Go(m, "E")
                   Reply(0) : Press(m, "btnPick")
                   Assert.Contains("You decided not to pick up anything", Text(m, "rtxtEvent"))
                   Pick(m, 2)
                   Assert.True(Carries(2))
                   ' Room 15 began with 1, 2, 4 and 6, so taking 2 closes the gap and leaves 1, 4
                   ' and 6 in the first three slots.
                   Assert.Equal({1, 4, 6}, Enumerable.Range(1, 3).Select(Function(i) paintRoomItem(1, 15, i)).ToArray())
                   ' Carrying item 17 makes the bird in room 127 refuse to be caught; with empty
                   ' hands the same pick succeeds.
                   Place(m, 127, 17)
                   Pick(m, 18)
                   Assert.Contains("you cannot catch it", Text(m, "rtxtEvent"))
                   Place(m, 127)
                   Pick(m, 18)
                   Assert.True(Carries(18))
                   ' Eleven items fill inventory slots 20 to 30, so PICK is refused.
                   Place(m, 15, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 12)
                   Press(m, "btnPick")
                   Assert.Contains("You are holding too many items!", Text(m, "rtxtEvent"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Drop_nothing_a_full_room_and_the_bear_at_the_troll()
        Ui.Run(Sub()
                   Dim m = NewGame()
                   Press(m, "btnDrop")
                   Assert.Contains("has nothing to drop!", Text(m, "rtxtEvent"))
                   ' Room 36 already holds item 7 in slot 1, so the dropped 9 goes to slot 2 and
                   ' the carried items shift up over the gap.
                   Place(m, 36, 7, 8, 9, 10, 13)
                   Drop(m, 9)
                   Assert.Equal({7, 9, 7, 8, 10, 13, 0}, {paintRoomItem(1, 36, 1), paintRoomItem(1, 36, 2), paintPlayer(20), paintPlayer(21), paintPlayer(22), paintPlayer(23), paintPlayer(24)})
                   Drop(m, 8) : Drop(m, 10) : Drop(m, 13)
                   ' Room 36 now holds five items, 7, 9, 8, 10 and 13, and dropping the
                   ' still-carried 7 is refused.
                   Press(m, "btnDrop")
                   Assert.Contains("unable to occupy any more items", Text(m, "rtxtEvent"))
                   ' State 1 is what using item 23 at the troll leaves, as the troll test shows;
                   ' dropping item 29 in room 71 then acts as using it there, giving state 2 and
                   ' one award.
                   paintSpecial(4) = 1
                   Place(m, 71, 29)
                   Drop(m, 29)
                   Assert.Equal(2, paintSpecial(4))
                   Assert.Equal(1, paintPlayer(4))
                   Assert.True(Lies(29, 71))
               End Sub)
    End Sub

    <Fact>
    Public Sub Examine_opens_the_dense_trees_and_describes_carried_items()
        Ui.Run(Sub()
                   Dim m = NewGame()
                   Go(m, "W")
                   Go(m, "S")
                   Assert.Equal(13, paintPlayer(2))
                   Dim lst = Ui.Find(Of ListBox)(m, "lstExamine")
                   ' Setting the selection is enough to examine the entry; south from room 13 then
                   ' opens onto the grassy hill.
                   lst.SelectedIndex = lst.Items.IndexOf("SOUTH:Dense trees")
                   Assert.Contains("You found a small forest path", Text(m, "rtxtEvent"))
                   Go(m, "S")
                   Assert.Equal("On a grassy hill", Text(m, "lblDesc"))
                   Place(m, 25, 16)
                   Ui.Find(Of ListBox)(m, "LstInventory").SelectedIndex = 0
                   Dim inv = Ui.Find(Of ListBox)(m, "LstInventory")
                   ' The list box's protected OnDoubleClick is called through reflection, since a
                   ' double click has no public trigger.
                   inv.GetType().GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(inv, {EventArgs.Empty})
                   Assert.Contains("[TESTER examines A huge platinum pyramid]", Text(m, "rtxtEvent"))
                   Assert.Contains("[XYZY]in the small brick house.", Text(m, "rtxtEvent"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Options_move_and_act_in_the_room()
        Ui.Run(Sub()
                   Dim m = NewGame()
                   Place(m, 17)
                   Assert.Equal("Climb toward the daylight", Text(m, "lblOpt1"))
                   Opt(m, 1)
                   Assert.Equal(43, paintPlayer(2))
                   ' In room 24 with items 2 and 5, option 2 yields item 4; a second try is
                   ' refused for want of something empty.
                   Place(m, 24, 2, 5)
                   Opt(m, 2)
                   Assert.True(Carries(4))
                   Opt(m, 2)
                   Assert.Contains("You need something empty to fill up the water!", Text(m, "rtxtEvent"))
                   Place(m, 111, 5)
                   Opt(m, 1)
                   Assert.True(Carries(28))
               End Sub)
    End Sub

    <Fact>
    Public Sub Say_answers_each_word_and_cancel()
        Ui.Run(Sub()
                   Dim m = NewGame()
                   Go(m, "E")
                   Pick(m, 1)
                   Dim start = Text(m, "rtxtEvent").Length
                   Say(m, "abracadabra")
                   Say(m, "")
                   ' Each word is echoed upper-cased in brackets, then answered; an empty word
                   ' gets only the player's name and says nothing.
                   Assert.Equal("[SAY ABRACADABRA]|You say:'abracadabra'|Nothing happened...|[SAY ]|TESTER says nothing...",
                                Text(m, "rtxtEvent").Substring(start).Replace(vbCr, "").Replace(vbLf, "|"))
                   ' Words match regardless of case: plugh from room 15 leads to room 9, PLOVER
                   ' from there to 48, and PLOVER then PLUGH back to 15.
                   Say(m, "plugh")
                   Assert.Equal(9, paintPlayer(2))
                   Say(m, "PLOVER")
                   Assert.Equal(48, paintPlayer(2))
                   Say(m, "PLOVER") : Say(m, "PLUGH")
                   Assert.Equal(15, paintPlayer(2))
                   ' XYZY goes to room 112 and counts one award; said there, it returns to 15.
                   Say(m, "XYZY")
                   Assert.Equal(112, paintPlayer(2))
                   Assert.Equal(1, paintPlayer(4))
                   Say(m, "XYZY")
                   Assert.Equal(15, paintPlayer(2))
                   ' The first FEE FIE FOE FOO leaves item 23 in room 15; saying it again brings
                   ' the awards to 2.
                   Say(m, "FEE FIE FOE FOO")
                   Assert.True(Lies(23, 15))
                   Say(m, "FEE FIE FOE FOO")
                   Assert.Equal(2, paintPlayer(4))
                   Say(m, "PHILOS")
                   Assert.Equal(15, paintPlayer(2))
                   Assert.Contains("found not enough treasures", Text(m, "rtxtEvent"))
                   Say(m, "HELLO")
                   Assert.Contains("You greet hello", Text(m, "rtxtEvent"))
                   Dim before = Text(m, "rtxtEvent")
                   ' Escape in the say box, and then Cancel, both close without adding to the log.
                   Ui.Answer(Sub(f) GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                                 Invoke(Ui.Find(Of TextBox)(f, "txtSay"), {New KeyEventArgs(Keys.Escape)}))
                   Press(m, "btnSay")
                   Ui.Answer(Sub(f) Ui.Click(f, "Cancel"))
                   Press(m, "btnSay")
                   Assert.Equal(before, Text(m, "rtxtEvent"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Death_ends_the_game_and_disables_play()
        Ui.Run(Sub()
                   pblnComplete = True
                   Dim m = NewGame()
                   Place(m, 4, 3)
                   ' The message box that the fatal step west raises is acknowledged by the Ok set
                   ' up here.
                   Ok()
                   Go(m, "W")
                   Assert.True(pblnGameOver)
                   Assert.Contains("you slip and fell to your death", Text(m, "rtxtEvent"))
                   ' Each play button must be disabled, with its name as the failure message,
                   ' while Exit stays enabled.
                   For Each b In {"btnNorth", "btnPick", "btnDrop", "btnUseItem", "btnSay", "btnSaveGame", "btnOpt1"}
                       Assert.False(Ui.Find(Of Button)(m, b).Enabled, b)
                   Next
                   Assert.True(Ui.Find(Of Button)(m, "btnExit").Enabled)
               End Sub)
    End Sub
End Class
