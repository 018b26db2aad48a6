''' <summary>The title screen's four choices, as Sub Main starts the program.</summary>
Public Class StartTests
    ''' <summary>
    ''' The five queued answers are used one per modal dialog, in order, and Run fails if any is
    ''' left over. So the empty name, the eleven-letter name and the Cancel must each be followed by
    ''' another dialog before " bob " is accepted.
    ''' </summary>
    <Fact>
    Public Sub New_game_asks_a_valid_name_and_shows_room_14()
        Ui.Run(Sub()
                   Ui.Answer(Sub(f) Ui.Click(f, "1. NEW"))
                   Ui.Answer(Sub(f) TypeAndOk(f, ""))
                   Ui.Answer(Sub(f) TypeAndOk(f, "ABCDEFGHIJK"))
                   Ui.Answer(Sub(f) Ui.Click(f, "Cancel"))
                   Ui.Answer(Sub(f) TypeAndOk(f, " bob "))
                   ' Nothing before this line opens a form, so creating and showing the main form
                   ' is what brings up the queued dialogs. The UI timer answers them while they
                   ' run modally.
                   Dim m As New frmMain
                   m.Show()
                   ' The typed " bob " appears as "BOB", trimmed of its spaces and upper-cased.
                   Assert.Equal("BOB", Text(m, "lblName"))
                   Assert.Equal("End of the road", Text(m, "lblDesc"))
                   Assert.StartsWith("You stand at the end of a road", Text(m, "rtxDesc2"))
                   Assert.Equal("Road", Text(m, "lblNorth"))
                   Assert.Equal("Path", Text(m, "lblSouth"))
                   Assert.Equal("Doorway", Text(m, "lblEast"))
                   ' Of the exit labels, only the east one's colour is checked; it must be light
                   ' green.
                   Assert.Equal(Drawing.Color.LightGreen, Ui.Find(Of Label)(m, "lblEast").BackColor)
                   ' The examine list holds the plaque, the room, then one "DIRECTION:Room" entry
                   ' for each exit in north, south, east, west order; west appears here though no
                   ' west label is asserted.
                   Assert.Equal({"A brass plaque", "Road", "NORTH:Road", "SOUTH:Path", "EAST:Doorway", "WEST:Path"},
                                Ui.Find(Of ListBox)(m, "lstExamine").Items.Cast(Of String)().ToArray())
                   Assert.False(Ui.Find(Of Button)(m, "btnOpt1").Visible)
                   Assert.Equal("10", Text(m, "lblScore"))
                   Assert.Equal("0%", Text(m, "lblComplete"))
                   Assert.True(m.Visible)
               End Sub)
    End Sub

    ''' <summary>
    ''' The file dialog is cancelled, and the game then asks for a name, so cancelling a load falls
    ''' through to a new game.
    ''' </summary>
    <Fact>
    Public Sub Load_game_opens_the_file_dialog_and_cancel_starts_a_new_game()
        Ui.Run(Sub()
                   Ui.Answer(Sub(f) Ui.Click(f, "2. LOAD"))
                   Ui.Answer(Sub(f) Ui.Click(f, "Cancel"))
                   Ui.Answer(Sub(f) TypeAndOk(f, "ann"))
                   Dim m As New frmMain
                   m.Show()
                   ' Seen holds "Type:Caption" for every dialog the timer answered, so joining it
                   ' finds the load dialog by its caption.
                   Assert.Contains("Select File to Load", String.Join(",", Ui.Seen))
                   Assert.Equal("ANN", Text(m, "lblName"))
                   ' After the cancelled load, element 2 of paintPlayer is 14, the room number the
                   ' new-game test names.
                   Assert.Equal(14, paintPlayer(2))
               End Sub)
    End Sub

    <Fact>
    Public Sub Help_pages_through_all_four_topics_then_exits()
        Ui.Run(Sub()
                   Dim topics As New List(Of String)
                   Ui.Answer(Sub(f) Ui.Click(f, "3. HELP"))
                   Ui.Answer(Sub(f)
                                 Dim lst = Ui.Find(Of ListBox)(f, "lstHelp")
                                 ' The selected topic is recorded before each of eleven page turns
                                 ' and once after, twelve values in all. For example, topic 3
                                 ' stays selected for six pages and the next click wraps back to
                                 ' topic 0.
                                 For i As Integer = 1 To 11
                                     Assert.NotNull(Ui.Find(Of PictureBox)(f, "picHelp").Image)
                                     topics.Add(lst.SelectedIndex.ToString())
                                     Ui.Click(f, "NEXT PAGE")
                                 Next
                                 topics.Add(lst.SelectedIndex.ToString())
                                 Ui.Click(f, "EXIT")
                             End Sub)
                   Dim m As New frmMain
                   m.Show()
                   Assert.Equal("0,0,1,2,3,3,3,3,3,3,0,0", String.Join(",", topics))
                   ' pintTitleSelect ends at 3, the number on the HELP button, and the main form
                   ' still opens after EXIT.
                   Assert.Equal(3, pintTitleSelect)
                   Assert.True(m.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub License_shows_the_freeware_terms()
        Ui.Run(Sub()
                   Dim shown As String = ""
                   Ui.Answer(Sub(f) Ui.Click(f, "4. LICENSE"))
                   Ui.Answer(Sub(f)
                                 ' The licence text is copied before OK is clicked so it can still
                                 ' be checked after the dialog has gone.
                                 shown = Text(f, "rtxtDisplay")
                                 Ui.Click(f, "OK")
                             End Sub)
                   Dim m As New frmMain
                   m.Show()
                   Assert.Contains("This game is freeware.", shown)
                   Assert.Equal(4, pintTitleSelect)
                   Assert.True(m.Visible)
               End Sub)
    End Sub
End Class
