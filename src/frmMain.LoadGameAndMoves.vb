' Restores a saved game, handles leaving the game, and moves the player between rooms on the main
' form. LOADGAME decrypts the save to a temporary file, reads it line by line into the shared
' paintPlayer, room and special arrays, and deletes the file; it then reloads description and
' option data and redraws. A missing save falls back to NEWGAME. CONNECTDATA and CONNECTDATA2 run
' the query held in mstrSQL against two Access databases and fill a shared DataSet, so callers
' must set mstrSQL (and mintDataset) first. NORTH, SOUTH and EAST look up the passage value for
' the current area and room, apply room-specific rules, change paintPlayer(2) and call
' UPDATEDISPLAY.
Imports System.Text
Imports System.IO
Imports System.Data.OleDb

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects pstrFilename to name the encrypted save before it is called; it rebuilds standard
    ''' data first and then overwrites it with what the save holds.
    ''' </summary>
    Public Sub LOADGAME()
        ENABLEALL()
        ' Game-over and completion flags are cleared before loading so that the state of a
        ' finished session does not carry into the restored one.
        pblnGameOver = False
        pblnComplete = False

        Dim mfrmStatus As New frmStatus
        mfrmStatus.Show("Setting up standard data")
        INITIALDATA()
        mfrmStatus.Show("Loading Previously Saved Game...")

        Dim mintFind As Integer
        Dim mstrllineread As String

        ' Setup the File class to encrypt/decrypt Files
        Dim mobjFiler As New crypt("decrypt")
        With mobjFiler
            .filetoopen = pstrFilename
            .filetosave = "c:\tmpccavel"
            .password = "13579246"
        End With

        ' Decrypt and Save the File to Filesave
        Dim mstrdata As StringBuilder
        ' The reading below opens the fixed path given as filetosave, so it depends on cryptIt
        ' having written the plain text there.
        mstrdata = mobjFiler.cryptIt()
        ' Now read in the Decrypted file
        Dim mstrFileToRead As String = "c:\tmpccavel"
        Try
            Dim mobjFile As StreamReader
            mobjFile = File.OpenText(mstrFileToRead)
            ' The save is read strictly in order with no headers. It holds the player name, 30
            ' player values, 144 room records, 144 visit flags, 30 special values and the move
            ' count. A room record is 22 lines (six description and exit values, 7 items, 4
            ' examine values, 5 options), except room 15, which takes 45 lines. That gives 143 x
            ' 22 + 45 = 3191 room lines and 3397 lines in all.
            pstrPlayername = mobjFile.ReadLine  'Player name

            For i As Integer = 1 To 30
                mstrllineread = mobjFile.ReadLine
                ' Each player line is label,value and the text after the first comma becomes the
                ' number. With no comma, IndexOf gives -1 and Substring(0) takes the whole line,
                ' so a bare 42 still parses to 42.
                mintFind = mstrllineread.IndexOf(",")
                paintPlayer(i) = CInt(mstrllineread.Substring(mintFind + 1))

            Next

            ' Only the area held in paintPlayer(1) is read back. Room data for any other area
            ' keeps whatever INITIALDATA set.
            Dim mintStartloc As Integer = paintPlayer(1)
            ' Read in Local Area
            For iRoomLine As Integer = 1 To 144
                mstrllineread = mobjFile.ReadLine
                ' Room lines use # instead of a comma as separator, under the same rule: desc#17
                ' stores 17.
                mintFind = mstrllineread.IndexOf("#")
                paintRoomDesc(mintStartloc, iRoomLine) = CInt(mstrllineread.Substring(mintFind + 1))
                mstrllineread = mobjFile.ReadLine
                mintFind = mstrllineread.IndexOf("#")
                paintRoomDesc2(mintStartloc, iRoomLine) = CInt(mstrllineread.Substring(mintFind + 1))
                mstrllineread = mobjFile.ReadLine
                mintFind = mstrllineread.IndexOf("#")
                paintNorth(mintStartloc, iRoomLine) = CInt(mstrllineread.Substring(mintFind + 1))
                mstrllineread = mobjFile.ReadLine
                mintFind = mstrllineread.IndexOf("#")
                paintSouth(mintStartloc, iRoomLine) = CInt(mstrllineread.Substring(mintFind + 1))
                mstrllineread = mobjFile.ReadLine
                mintFind = mstrllineread.IndexOf("#")
                paintEast(mintStartloc, iRoomLine) = CInt(mstrllineread.Substring(mintFind + 1))
                mstrllineread = mobjFile.ReadLine
                mintFind = mstrllineread.IndexOf("#")
                paintWest(mintStartloc, iRoomLine) = CInt(mstrllineread.Substring(mintFind + 1))

                ' Room 15 alone stores 30 item slots instead of 7, which adds 23 lines to its
                ' record. Changing either count shifts every read that follows.
                If iRoomLine <> 15 Then
                    For iRoomitem As Integer = 1 To 7
                        mstrllineread = mobjFile.ReadLine
                        mintFind = mstrllineread.IndexOf("#")
                        paintRoomItem(mintStartloc, iRoomLine, iRoomitem) = CInt(mstrllineread.Substring(mintFind + 1))
                    Next
                Else
                    For iRoomitem As Integer = 1 To 30
                        mstrllineread = mobjFile.ReadLine
                        mintFind = mstrllineread.IndexOf("#")
                        paintRoomItem(mintStartloc, iRoomLine, iRoomitem) = CInt(mstrllineread.Substring(mintFind + 1))
                    Next
                End If

                For iRoomitem As Integer = 1 To 4
                    mstrllineread = mobjFile.ReadLine
                    mintFind = mstrllineread.IndexOf("#")
                    paintRoomExam(mintStartloc, iRoomLine, iRoomitem) = CInt(mstrllineread.Substring(mintFind + 1))
                Next

                For iRoomitem As Integer = 1 To 5
                    mstrllineread = mobjFile.ReadLine
                    mintFind = mstrllineread.IndexOf("#")
                    paintRoomOption(mintStartloc, iRoomLine, iRoomitem) = CInt(mstrllineread.Substring(mintFind + 1))
                Next

            Next

            ' next 144 lines will be pblnRoomVisit
            For iVisitline As Integer = 1 To 144
                mstrllineread = mobjFile.ReadLine
                ' Visit flags are bare lines with no separator, so each line must be text CBool
                ' accepts, such as True, False or a number where 0 means False.
                pablnRoomVisit(iVisitline) = CBool(mstrllineread)
            Next

            ' next 30 lines will be player item
            For iSpecialLine As Integer = 1 To 30
                mstrllineread = mobjFile.ReadLine
                mintFind = mstrllineread.IndexOf(",")
                ' Special values use the same label,value comma form as the player lines.
                paintSpecial(iSpecialLine) = CInt(mstrllineread.Substring(mintFind + 1))
            Next

            ' next line will be player moved
            mstrllineread = mobjFile.ReadLine
            ' The last line is the plain move count, read without any separator.
            pintMove = CInt(mstrllineread)

            mobjFile.Close()

            ' Delete the File
            Dim mfileFile As New FileInfo("c:\tmpccavel")
            ' The decrypted copy is removed once every value has been read.
            mfileFile.Delete()

        Catch mfilenotfoundExc As FileNotFoundException
            ' The game falls back to fresh data. pintTitleSelect is reset to 0 and execution
            ' continues past the Try, so the description, option and picture loading below still
            ' runs, now on new-game data.
            MessageBox.Show("Cannot locate the file..." & vbCrLf & _
                    "Make sure you entered a valid player's name" & vbCrLf & _
                    "AUTO START BASED ON NEW GAME DATA", "PREVIOUS SAVED GAME NOT FOUND!", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            pintTitleSelect = 0

            NEWGAME()

        Catch mExc As Exception
            ' Any other failure lands here, and End then stops the whole application. This
            ' includes a save with too few lines (ReadLine returns Nothing and IndexOf fails) or a
            ' value CInt cannot convert.
            MessageBox.Show(mExc.Message, pstrPlayername, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End Try

        ' These run only after paintPlayer and the room arrays hold their final values, whichever
        ' path the Try took.
        LOADDESCDATA()
        LOADOPTIONDATA()

        ' Set the Background Picture of the Panel
        Panel3.BackgroundImage = New bitmap(AppDomain.CurrentDomain.BaseDirectory() & _
                "/PIC/PANEL3-" & paintPlayer(1) & ".JPG")

        ' Set the Background Picture of the Form
        Me.BackgroundImage = New bitmap(AppDomain.CurrentDomain.BaseDirectory() & _
                "/PIC/MAINBACK" & paintPlayer(1) & ".JPG")

        ' Stop Kinetic Energy
        rtxtEvent.Text = ""
        ' A stored value of 6 in paintSpecial(8) is put back to 5 on load, so that state does not
        ' resume from a save.
        If paintSpecial(8) = 6 Then
            paintSpecial(8) = 5
        End If

        UPDATEDISPLAY()

        mintEventLine += 1
        ' The event log is replaced rather than appended, so after a load it starts with only the
        ' lblDesc text as UPDATEDISPLAY left it.
        rtxtEvent.Text = "* " & lblDesc.Text & " *" & vbCrLf

        mfrmStatus.Close()

    End Sub

    ''' <summary>
    ''' Runs mstrSQL against GENDATA.MDB and refills one of the shared DataSets chosen by
    ''' mintDataset. The result always goes into a table named tbldata.
    ''' </summary>
    Public Sub CONNECTDATA()

        ' Setup Connection to MS Access Databases
        Dim mstrConnectionstring As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                            "Data Source=GENDATA.MDB;" & _
                            "Jet OLEDB:Database Password=<DATABASE_PASSWORD>;"

        Dim mobjCon As New System.Data.OleDb.OleDbConnection(mstrConnectionstring)

        Dim mCommand As New OleDbCommand(mstrSQL, mobjCon)
        ' The query is allowed 10 seconds before it times out.
        mCommand.CommandTimeout = 10

        ' Fill Dataset from Query
        Dim mobjAdapter As New OleDbDataAdapter
        ' Because the connection is opened explicitly before Fill, Fill leaves it open, and the
        ' Close at the end is what releases it.
        mobjAdapter.SelectCommand = mCommand

        ' Open the Database
        mobjCon.Open()

        ' Clear Old Data
        Select Case mintDataset
            Case 1
                ' Each DataSet is cleared before Fill so rows from an earlier query are not merged
                ' with the new ones. Selector values 9 and 10 both fill ds9 and 11 fills ds10. Any
                ' value outside 1 to 11 opens and closes the connection without filling anything.
                ds1.Clear()
                mobjAdapter.Fill(ds1, "tbldata")
            Case 2
                ds2.Clear()
                mobjAdapter.Fill(ds2, "tbldata")
            Case 3
                ds3.Clear()
                mobjAdapter.Fill(ds3, "tbldata")
            Case 4
                ds4.Clear()
                mobjAdapter.Fill(ds4, "tbldata")
            Case 5
                ds5.Clear()
                mobjAdapter.Fill(ds5, "tbldata")
            Case 6
                ds6.Clear()
                mobjAdapter.Fill(ds6, "tbldata")
            Case 7
                ds7.Clear()
                mobjAdapter.Fill(ds7, "tbldata")
            Case 8
                ds8.Clear()
                mobjAdapter.Fill(ds8, "tbldata")
            Case 9
                ds9.Clear()
                mobjAdapter.Fill(ds9, "tbldata")
            Case 10
                ds9.Clear()
                mobjAdapter.Fill(ds9, "tbldata")
            Case 11
                ds10.Clear()
                mobjAdapter.Fill(ds10, "tbldata")
        End Select

        ' Close the Database
        mobjCon.Close()

    End Sub

    ''' <summary>
    ''' Same pattern as CONNECTDATA but against ROOM.MDB, and always into ds11, so only mstrSQL
    ''' needs setting beforehand.
    ''' </summary>
    Public Sub CONNECTDATA2()
        ' Setup Connection to MS Access Databases
        Dim mstrConnectionstring As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                            "Data Source=ROOM.MDB;" & _
                            "Jet OLEDB:Database Password=<DATABASE_PASSWORD>;"

        Dim mobjCon As New System.Data.OleDb.OleDbConnection(mstrConnectionstring)

        Dim mCommand As New OleDbCommand(mstrSQL, mobjCon)
        mCommand.CommandTimeout = 10

        ' Fill Dataset from Query
        Dim mobjAdapter As New OleDbDataAdapter
        mobjAdapter.SelectCommand = mCommand

        ' Open the Database
        mobjCon.Open()

        ' Clear Old Data
        ds11.Clear()
        ' ds11 is cleared first so the new rows replace, rather than join, the previous result.
        mobjAdapter.Fill(ds11, "tbldata")

        mobjCon.Close()

    End Sub

#Region " MAIN FORM MENU "

    ''' <summary>
    ''' The button passes no cancel arguments, so a No answer in EXITMAIN simply returns.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        EXITMAIN()
    End Sub

    ''' <summary>
    ''' e is supplied only when a window close is under way; otherwise it stays Nothing.
    ''' </summary>
    Public Sub EXITMAIN(Optional ByVal e As System.ComponentModel.CancelEventArgs = Nothing)
        Dim mintDialog As Integer
        ' Ask whether user wants to end the current session and go back to Title Screen
        mintDialog = MessageBox.Show("Quit Existing Game and Return to Title Screen?", "Confirmation", _
        MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        If mintDialog = DialogResult.No Then
            ' When the window is being closed, No keeps it open too.
            If e IsNot Nothing Then e.Cancel = True
            Exit Sub
        End If
        ' The score in paintPlayer(3) is compared with the tenth entry of paintHOF. Only a
        ' strictly higher score calls SETHIGHSCORE, so an equal score is not recorded.
        If paintPlayer(3) > paintHOF(10) Then
            SETHIGHSCORE()
        End If
        ' The main form is hidden while the title form runs modally, and the choice is read from
        ' pintTitleSelect after that dialog closes.
        Me.Visible = False

        Dim mfrmTitle As New frmTitle
        mfrmTitle.ShowDialog()

        ' 1 starts a new game. 2 asks for a save and loads it, or starts a new game when
        ' pstrFilename comes back empty. 3 and 4 do nothing here, and the form simply reappears
        ' with the current game.
        Select Case pintTitleSelect
            Case 1
                Dim mfrmStatus As New frmStatus
                mfrmStatus.Show("Setting up standard data")
                INITIALDATA()
                mfrmStatus.Show("Loading New Game Data")
                NEWGAME()
                mfrmStatus.Close()
            Case 2
                LOADGAMEDIALOG()
                Dim mfrmStatus As New frmStatus
                mfrmStatus.Show("Setting up standard data")
                INITIALDATA()
                mfrmStatus.Close()
                If pstrFilename = "" Then
                    Dim mfrmStatus2 As New frmStatus
                    mfrmStatus2.Show("Loading New Game Data")
                    NEWGAME()
                    mfrmStatus2.Close()
                Else
                    LOADGAME()
                End If
            Case 3
            Case 4
        End Select
        Me.Visible = True
        ' Focus is parked on Label17, the same place the movement routines leave it after writing
        ' to the log.
        Label17.Focus()
    End Sub

#End Region

#Region " ROOM MOVEMENT BUTTONS "

    ''' <summary>
    ''' Each movement button counts a move after calling its direction routine, whether or not the
    ''' move succeeded, so refused moves also raise pintMove.
    ''' </summary>
    Private Sub btnNorth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNorth.Click
        NORTH()
        ' Increase Movement
        pintMove += 1
    End Sub

    Private Sub btnWest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWest.Click
        WEST()
        ' Increase Movement
        pintMove += 1
    End Sub

    Private Sub btnEast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEast.Click
        EAST()
        ' Increase Movement
        pintMove += 1
    End Sub

    Private Sub btnSouth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSouth.Click
        SOUTH()
        ' Increase Movement
        pintMove += 1
    End Sub


    ''' <summary>
    ''' Values are looked up by area paintPlayer(1) and room paintPlayer(2). 0 to 49 means no way
    ''' through, 50 to 100 means passable, and any other value only redraws. Special rooms either
    ''' exit early or fall through to the normal step of subtracting pintNorthval.
    ''' </summary>
    Public Sub NORTH()
        Dim mintMoveDist As Integer
        Dim mintRand As Integer
        Dim mobjPlayer As SoundPlayer
        rtxtEvent.Text &= "[GO NORTH]" & vbCrLf
        ' Moving to the north room from current room and check against other variables
        mintMoveDist = paintNorth(paintPlayer(1), paintPlayer(2))
        Select Case mintMoveDist
            Case 0 To 49
                Select Case paintPlayer(1)
                    Case 1
                        Select Case paintPlayer(2)
                            Case 110            ' Rustyblade Door
                                ' Check for rustyblade door
                                If paintNorth(1, 110) = 9 Then
                                    rtxtEvent.Text &= "It is too rusty to open, perhaps the door needs some lubrication first?" & vbCrLf
                                    ' Putting the caret past the last text and focusing the log
                                    ' brings the newest message into view, after which focus
                                    ' returns to Label17.
                                    rtxtEvent.SelectionStart = Len(rtxtEvent.Text)
                                    rtxtEvent.Focus()
                                    Label17.Focus()
                                    Exit Sub
                                End If
                        End Select
                End Select
                rtxtEvent.Text &= "You can't go there." & vbCrLf
            Case 50 To 100
                Select Case paintPlayer(1)
                    Case 1
                        Select Case paintPlayer(2)
                            Case 17
                                ' Room 17 sends the player to a random room, with values 1 to 7
                                ' mapping to 19, 20, 21, 22, 23, 24 and 28; a roll of 4 lands in
                                ' 22. A value outside 1 to 7 would leave the room at 17 while
                                ' still reporting a move.
                                Dim mobjRand As New RandomGenerator
                                mobjRand.GenerateValue(1, 7)
                                mintRand = mobjRand.randomValue
                                Select Case mintRand
                                    Case 1
                                        paintPlayer(2) = 19
                                    Case 2
                                        paintPlayer(2) = 20
                                    Case 3
                                        paintPlayer(2) = 21
                                    Case 4
                                        paintPlayer(2) = 22
                                    Case 5
                                        paintPlayer(2) = 23
                                    Case 6
                                        paintPlayer(2) = 24
                                    Case 7
                                        paintPlayer(2) = 28
                                End Select
                                ' pblnNewRoom is raised on every successful move.
                                pblnNewRoom = True
                                rtxtEvent.Text &= pstrPlayername & " goes North..." & vbCrLf
                                mintEventLine += 1
                                ' Play Footsteps
                                mobjPlayer = New SoundPlayer(".\WAV-GENERAL\Walk.wav")
                                mobjPlayer.PlaySound()
                                UPDATEDISPLAY()
                                ' Exit Sub skips the normal pintNorthval step, which would
                                ' otherwise move the player a second time from the random room.
                                Exit Sub

                            Case 18
                                ' check for the clam
                                Dim mblnClam As Boolean = False
                                ' Slots 20 to 30 of paintPlayer are scanned for item 11 or 12, and
                                ' either one blocks the passage. Without either, control falls
                                ' through to the normal step below.
                                For intI As Integer = 20 To 30
                                    If (paintPlayer(intI) = 11 Or paintPlayer(intI) = 12) Then
                                        mblnClam = True
                                    End If
                                Next
                                If mblnClam Then
                                    rtxtEvent.Text &= "You can't go there." & vbCrLf
                                    rtxtEvent.Text &= "You can't fit this five-foot clam theough the little passage." & vbCrLf
                                    rtxtEvent.SelectionStart = Len(rtxtEvent.Text)
                                    rtxtEvent.Focus()
                                    Label17.Focus()
                                    Exit Sub
                                End If

                            Case 20
                                ' Room 20 never lets the player out this way; the message is shown
                                ' and the room number stays the same.
                                rtxtEvent.Text &= "You have crawled around in some little holes and " & _
                        "wound up back in the main passage from where you started." & vbCrLf
                                rtxtEvent.SelectionStart = Len(rtxtEvent.Text)
                                rtxtEvent.Focus()
                                Label17.Focus()
                                Exit Sub
                            Case 35
                                ' Room 35 jumps straight to room 17 instead of stepping by
                                ' pintNorthval.
                                paintPlayer(2) = 17
                                pblnNewRoom = True
                                rtxtEvent.Text &= pstrPlayername & " goes South..." & vbCrLf
                                mintEventLine += 1
                                'Play Footsteps
                                mobjPlayer = New SoundPlayer(".\WAV-GENERAL\Walk.wav")
                                mobjPlayer.PlaySound()
                                UPDATEDISPLAY()
                                Exit Sub
                            Case 83
                                ' Check for Troll
                                If paintSpecial(4) = 0 Then
                                    rtxtEvent.Text &= "The troll would not let you cross the bridge!" & vbCrLf
                                    rtxtEvent.SelectionStart = Len(rtxtEvent.Text)
                                    rtxtEvent.Focus()
                                    Label17.Focus()
                                    Exit Sub
                                End If
                        End Select
                End Select
                ' Changing Player Position
                paintPlayer(2) -= pintNorthval
                pblnNewRoom = True
                rtxtEvent.Text &= pstrPlayername & " goes North..." & vbCrLf
                mintEventLine += 1
                ' Play Footsteps
                mobjPlayer = New SoundPlayer(".\WAV-GENERAL\Walk.wav")
                mobjPlayer.PlaySound()
        End Select
        ' UPDATEDISPLAY also runs after a refused or out-of-range value, so the display refreshes
        ' either way.
        UPDATEDISPLAY()
    End Sub

    ''' <summary>
    ''' Mirrors NORTH using paintSouth, with the same 0 to 49 and 50 to 100 ranges, and adds
    ''' pintSouthval on a normal move.
    ''' </summary>
    Public Sub SOUTH()
        Dim mintMoveDist As Integer
        Dim mobjPlayer As SoundPlayer
        rtxtEvent.Text &= "[GO SOUTH]" & vbCrLf
        ' Moving to the south room from current room and check against other variables
        mintMoveDist = paintSouth(paintPlayer(1), paintPlayer(2))

        Select Case mintMoveDist
            Case 0 To 49
                Select Case paintPlayer(1)
                    Case 1
                        Select Case paintPlayer(2)
                        End Select
                End Select

                rtxtEvent.Text &= "You can't go there." & vbCrLf
            Case 50 To 100
                Select Case paintPlayer(1)
                    Case 1
                        Select Case paintPlayer(2)
                            ' Room 6 applies the same clam rule going south that room 18 applies
                            ' going north.
                            Case 6
                                ' check for the clam
                                Dim mblnClam As Boolean = False
                                For intI As Integer = 20 To 30
                                    If (paintPlayer(intI) = 11 Or paintPlayer(intI) = 12) Then
                                        mblnClam = True
                                    End If
                                Next
                                If mblnClam Then
                                    rtxtEvent.Text &= "You can't go there." & vbCrLf
                                    rtxtEvent.Text &= "You can't fit this five-foot clam theough the little passage." & vbCrLf
                                    rtxtEvent.SelectionStart = Len(rtxtEvent.Text)
                                    rtxtEvent.Focus()
                                    Label17.Focus()
                                    Exit Sub
                                End If

                            Case 17
                                ' South from room 17 uses a different table, with 1 to 7 mapping
                                ' to 19, 20, 26, 22, 23, 24 and 25. A roll of 3 therefore gives 26
                                ' here but 21 going north.
                                Dim mobjRand As New RandomGenerator
                                Dim mintRand As Integer
                                mobjRand.GenerateValue(1, 7)
                                mintRand = mobjRand.randomValue
                                ' Changing Player Position
                                Select Case mintRand
                                    Case 1
                                        paintPlayer(2) = 19
                                    Case 2
                                        paintPlayer(2) = 20
                                    Case 3
                                        paintPlayer(2) = 26
                                    Case 4
                                        paintPlayer(2) = 22
                                    Case 5
                                        paintPlayer(2) = 23
                                    Case 6
                                        paintPlayer(2) = 24
                                    Case 7
                                        paintPlayer(2) = 25
                                End Select
                                pblnNewRoom = True
                                rtxtEvent.Text &= pstrPlayername & " goes South..." & vbCrLf
                                mintEventLine += 1
                                ' Play Footsteps
                                mobjPlayer = New SoundPlayer(".\WAV-GENERAL\Walk.wav")
                                mobjPlayer.PlaySound()
                                UPDATEDISPLAY()
                                Exit Sub
                            Case 20
                                rtxtEvent.Text &= "You have crawled around in some little holes and " & _
                        "wound up back in the main passage from where you started." & vbCrLf
                                rtxtEvent.SelectionStart = Len(rtxtEvent.Text)
                                rtxtEvent.Focus()
                                Label17.Focus()
                                Exit Sub
                            Case 33 ' Check for Snake
                                ' The snake blocks while paintSpecial(1) is 0 or 1; any other
                                ' value lets the move proceed normally.
                                If paintSpecial(1) = 0 Or paintSpecial(1) = 1 Then
                                    rtxtEvent.Text &= "The snake blocked your attempt to go South. You can't get by the snake." & vbCrLf
                                    rtxtEvent.SelectionStart = Len(rtxtEvent.Text)
                                    rtxtEvent.Focus()
                                    Label17.Focus()
                                    Exit Sub
                                End If
                            Case 35
                                ' Room 35 leads south directly to room 89.
                                paintPlayer(2) = 89
                                pblnNewRoom = True
                                rtxtEvent.Text &= pstrPlayername & " goes South..." & vbCrLf
                                mintEventLine += 1
                                'Play Footsteps
                                mobjPlayer = New SoundPlayer(".\WAV-GENERAL\Walk.wav")
                                mobjPlayer.PlaySound()
                                UPDATEDISPLAY()
                                Exit Sub
                            Case 40
                                ' Rooms 40 and 64 refuse south unconditionally, whatever the
                                ' passage value says.
                                rtxtEvent.Text &= "It is too tight to turn back!" & vbCrLf
                                rtxtEvent.SelectionStart = Len(rtxtEvent.Text)
                                rtxtEvent.Focus()
                                Label17.Focus()
                                Exit Sub
                            Case 64
                                rtxtEvent.Text &= "The canyon in the South is too tight for your body to go through!" & vbCrLf
                                rtxtEvent.SelectionStart = Len(rtxtEvent.Text)
                                rtxtEvent.Focus()
                                Label17.Focus()
                                Exit Sub
                            Case 71
                                ' Here the troll blocks when paintSpecial(4) is 1, whereas the
                                ' north check at room 83 blocks on 0.
                                If paintSpecial(4) = 1 Then
                                    ' Check for Troll
                                    rtxtEvent.Text &= "The troll blocked your way." & vbCrLf
                                    rtxtEvent.SelectionStart = Len(rtxtEvent.Text)
                                    rtxtEvent.Focus()
                                    Label17.Focus()
                                    Exit Sub
                                End If
                        End Select
                End Select
                ' Changing Player Position
                paintPlayer(2) += pintSouthval
                pblnNewRoom = True
                rtxtEvent.Text &= pstrPlayername & " goes South..." & vbCrLf
                mintEventLine += 1
                ' Play Footsteps
                mobjPlayer = New SoundPlayer(".\WAV-GENERAL\Walk.wav")
                mobjPlayer.PlaySound()
        End Select
        UPDATEDISPLAY()
    End Sub

    ''' <summary>
    ''' East uses paintEast with the same value ranges, but a normal move adds exactly 1 to the room
    ''' number.
    ''' </summary>
    Public Sub EAST()
        Dim mintMoveDist As Integer
        Dim mobjPlayer As SoundPlayer
        rtxtEvent.Text &= "[GO EAST]" & vbCrLf
        ' Moving to the East room from current room and check against other variables
        mintMoveDist = paintEast(paintPlayer(1), paintPlayer(2))

        Select Case mintMoveDist
            Case 0 To 49
                rtxtEvent.Text &= "You can't go there." & vbCrLf
                Select Case paintPlayer(1)
                    Case 1
                        Select Case paintPlayer(2)
                            ' A blocked east exit in room 9 of area 1 sets pblnGameOver with its
                            ' message in pstrGameover instead of returning early. The sub still
                            ' ends with UPDATEDISPLAY.
                            Case 9
                                pstrGameover = "Aaargh, you are stucked in a jumble of rocks with cracks everywhere!" & vbCrLf
                                pblnGameOver = True
                        End Select
                End Select

            Case 50 To 100
                Select Case paintPlayer(1)
                    Case 1
                        Select Case paintPlayer(2)
                            Case 20
                                rtxtEvent.Text &= "You have crawled around in some little holes and " & _
                        "wound up back in the main passage from where you started." & vbCrLf
                                rtxtEvent.SelectionStart = Len(rtxtEvent.Text)
                                rtxtEvent.Focus()
                                Label17.Focus()
                                Exit Sub
                            Case 77 ' Check for Dragon
                                ' The dragon blocks room 77 while paintSpecial(6) is 0; any other
                                ' value allows the normal step.
                                If paintSpecial(6) = 0 Then
                                    rtxtEvent.Text &= "The nasty dragon blocked your way...You can't get by the dragon." & vbCrLf
                                    rtxtEvent.SelectionStart = Len(rtxtEvent.Text)
                                    rtxtEvent.Focus()
                                    Label17.Focus()
                                    Exit Sub
                                End If
                            Case 48
                                ' Room 48 opens east to room 80 only when paintPlayer(20) is 0,
                                ' the first of the slots 20 to 30 checked by the clam rules.
                                If paintPlayer(20) <> 0 Then
                                    rtxtEvent.Text &= "It is too narrow, you need to drop all inventory to continue West." & vbCrLf
                                    rtxtEvent.SelectionStart = Len(rtxtEvent.Text)
                                    rtxtEvent.Focus()
                                    Label17.Focus()
                                    Exit Sub
                                Else
                                    paintPlayer(2) = 80
                                    pblnNewRoom = True
                                    rtxtEvent.Text &= pstrPlayername & " goes Eest..." & vbCrLf
                                    mintEventLine += 1
                                    'Play Footsteps
                                    mobjPlayer = New SoundPlayer(".\WAV-GENERAL\Walk.wav")
                                    mobjPlayer.PlaySound()
                                    UPDATEDISPLAY()
                                    Exit Sub
                                End If
                            Case 78
                                ' Rooms 78, 123 and 127 lead east to the fixed rooms 33, 24 and
                                ' 112 rather than to the next number.
                                paintPlayer(2) = 33
                                pblnNewRoom = True
                                rtxtEvent.Text &= pstrPlayername & " goes Eest..." & vbCrLf
                                mintEventLine += 1
                                'Play Footsteps
                                mobjPlayer = New SoundPlayer(".\WAV-GENERAL\Walk.wav")
                                mobjPlayer.PlaySound()
                                UPDATEDISPLAY()
                                Exit Sub
                            Case 123
                                paintPlayer(2) = 24
                                pblnNewRoom = True
                                rtxtEvent.Text &= pstrPlayername & " goes Eest..." & vbCrLf
                                mintEventLine += 1
                                'Play Footsteps
                                mobjPlayer = New SoundPlayer(".\WAV-GENERAL\Walk.wav")
                                mobjPlayer.PlaySound()
                                UPDATEDISPLAY()
                                Exit Sub
                            Case 127
                                paintPlayer(2) = 112
                                pblnNewRoom = True
                                rtxtEvent.Text &= pstrPlayername & " goes Eest..." & vbCrLf
                                mintEventLine += 1
                                'Play Footsteps
                                mobjPlayer = New SoundPlayer(".\WAV-GENERAL\Walk.wav")
                                mobjPlayer.PlaySound()
                                UPDATEDISPLAY()
                                Exit Sub
                        End Select
                End Select
                ' Changing Player Position
                paintPlayer(2) += 1
                pblnNewRoom = True
                rtxtEvent.Text &= pstrPlayername & " goes East..." & vbCrLf
                mintEventLine += 1
                ' Play Footsteps
                mobjPlayer = New SoundPlayer(".\WAV-GENERAL\Walk.wav")
                mobjPlayer.PlaySound()

        End Select

        UPDATEDISPLAY()
    End Sub

#End Region

End Class
