Imports System.IO

''' <summary>Saving, loading and leaving a game, and the hall of fame.</summary>
Public Class SaveTests
    ''' <summary>Picks the saved game in the load dialog and presses Open.</summary>
    Private Shared Sub OpenFile(ByVal path As String)
        ' The path goes into the first combo box whose text is not the file-type filter label,
        ' then Open is clicked.
        Ui.Answer(Sub(f)
                      Ui.All(f).OfType(Of ComboBox)().First(Function(c) c.Text <> "GUI Colossal Cave Saved Files").Text = path
                      Ui.Click(f, "Open")
                  End Sub)
    End Sub

    Private Shared Function State() As String
        ' A snapshot of the saved state, including room 15's items, room 50's options and the move
        ' count, compared before and after each load.
        Return String.Join(",", paintPlayer) & "|" & String.Join(",", paintSpecial) & "|" & String.Join(",", pablnRoomVisit) &
               "|" & String.Join(",", Enumerable.Range(1, 30).Select(Function(i) paintRoomItem(1, 15, i))) &
               "|" & String.Join(",", Enumerable.Range(1, 5).Select(Function(i) paintRoomOption(1, 50, i))) & "|" & pintMove
    End Function

    <Fact>
    Public Sub A_saved_game_loads_again_from_the_title_and_the_load_button()
        Ui.Run(Sub()
                   Dim m = NewGame("saver")
                   Go(m, "E") : Pick(m, 1) : Pick(m, 2) : Use(m, 2)
                   Say(m, "FEE FIE FOE FOO")
                   Go(m, "WSSS") : Use(m, 1)
                   ' No to the save question writes nothing; the file is removed before Yes so its
                   ' existence proves this save.
                   Ui.Answer(Sub(f) Ui.Click(f, "No"))
                   Press(m, "btnSaveGame")
                   ' The save file takes the upper-cased player name with .ADV, in the current
                   ' directory.
                   Dim file = Path.Combine(Environment.CurrentDirectory, "SAVER.ADV")
                   If IO.File.Exists(file) Then IO.File.Delete(file)
                   Ui.Answer(Sub(f) Ui.Click(f, "Yes"))
                   Press(m, "btnSaveGame")
                   Assert.True(IO.File.Exists(file))
                   Dim saved = State()

                   Ui.Answer(Sub(f) Ui.Click(f, "2. LOAD"))
                   OpenFile(file)
                   Dim m2 As New frmMain
                   m2.Show()
                   Assert.Equal(saved, State())
                   Assert.Equal("SAVER", Text(m2, "lblName"))
                   Assert.Equal("Beside a grate", Text(m2, "lblDesc"))
                   Assert.Equal("Climb down through the grate", Text(m2, "lblOpt1"))

                   ' After climbing down to room 114, No at the load prompt leaves the game as it
                   ' is, and Yes with the file restores the snapshot.
                   Opt(m2, 1)
                   Ui.Answer(Sub(f) Ui.Click(f, "No"))
                   Press(m2, "btnLoadGame")
                   Assert.Equal(114, paintPlayer(2))
                   Ui.Answer(Sub(f) Ui.Click(f, "Yes"))
                   OpenFile(file)
                   Press(m2, "btnLoadGame")
                   Assert.Equal(saved, State())

                   ' An unreadable file gives two message boxes and then a new game under a typed
                   ' name, starting in room 14.
                   Dim junk = Path.Combine(Environment.CurrentDirectory, "JUNK.ADV")
                   IO.File.WriteAllText(junk, "not a saved game!")
                   Ui.Answer(Sub(f) Ui.Click(f, "Yes"))
                   OpenFile(junk)
                   Ok() : Ok()
                   Ui.Answer(Sub(f) TypeAndOk(f, "ann"))
                   Press(m2, "btnLoadGame")
                   Assert.Equal("ANN", Text(m2, "lblName"))
                   Assert.Equal(14, paintPlayer(2))
                   ' No temporary file is left, and opening the junk file with no sharing shows
                   ' nothing still holds it.
                   Assert.False(IO.File.Exists("c:\tmpccavel"))
                   Using New FileStream(junk, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub Leaving_asks_first_then_records_the_score_and_shows_the_title()
        Ui.Run(Sub()
                   For i As Integer = 1 To 10
                       pastrHOF(i) = "" : paintHOF(i) = 0
                   Next
                   Dim m = NewGame("leaver")
                   Go(m, "NS")
                   Ui.Answer(Sub(f) Ui.Click(f, "No"))
                   Press(m, "btnExit")
                   Assert.Equal("", pastrHOF(1))
                   Ui.Answer(Sub(f) Ui.Click(f, "Yes"))
                   ' Yes records the score and shows the title screen; after LICENSE is
                   ' acknowledged the same form stays visible in room 14.
                   Ui.Answer(Sub(f) Ui.Click(f, "4. LICENSE"))
                   Ui.Answer(Sub(f) Ui.Click(f, "OK"))
                   Press(m, "btnExit")
                   Assert.Equal("LEAVER", pastrHOF(1))
                   ' 20 points: rooms 14 and 2, ten each, as in the walking test.
                   Assert.Equal(20, paintHOF(1))
                   Assert.True(File.Exists("HOF.DAT"))
                   Assert.True(m.Visible)
                   Assert.Equal(14, paintPlayer(2))
                   ' Closing the form asks the same question; No keeps it open.
                   Ui.Answer(Sub(f) Ui.Click(f, "No"))
                   m.Close()
                   Assert.True(m.Visible)
                   Ui.Answer(Sub(f) Ui.Click(f, "Yes"))
                   Ui.Answer(Sub(f) Ui.Click(f, "4. LICENSE"))
                   Ui.Answer(Sub(f) Ui.Click(f, "OK"))
                   m.Close()
                   Assert.False(m.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub High_scores_are_placed_by_score_once_a_name()
        Ui.Run(Sub()
                   Dim m As New frmMain
                   Dim names = {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J"}
                   For i As Integer = 1 To 10
                       pastrHOF(i) = names(i - 1) : paintHOF(i) = 110 - i * 10
                   Next
                   ' 75 falls between C's 80 and D's 70, so NEW takes fourth place and J drops
                   ' off.
                   pstrPlayername = "NEW" : paintPlayer(3) = 75 : m.SETHIGHSCORE()
                   Assert.Equal("A,B,C,NEW,D,E,F,G,H,I", String.Join(",", pastrHOF.Skip(1)))
                   ' G's better 85 moves its one entry up to third rather than adding a second.
                   pstrPlayername = "G" : paintPlayer(3) = 85 : m.SETHIGHSCORE()
                   Assert.Equal("A,B,G,C,NEW,D,E,F,H,I", String.Join(",", pastrHOF.Skip(1)))
                   Assert.Equal(85, paintHOF(3))
                   ' A lower score for a name already listed changes nothing.
                   pstrPlayername = "G" : paintPlayer(3) = 60 : m.SETHIGHSCORE()
                   Assert.Equal("A,B,G,C,NEW,D,E,F,H,I", String.Join(",", pastrHOF.Skip(1)))
                   pstrPlayername = "TIE" : paintPlayer(3) = 70 : m.SETHIGHSCORE()
                   Assert.Equal("A,B,G,C,NEW,TIE,D,E,F,H", String.Join(",", pastrHOF.Skip(1)))
               End Sub)
    End Sub
End Class
