' Saves the game, keeps a ten-place hall of fame, builds the room's examine list and routes option
' buttons. Both files are written the same way: lines are gathered in the hidden TextBox1, written
' to a temp file, handed to a crypt object via cryptIt, and the temp file is then deleted. The
' hall of fame is held in four parallel arrays (names, scores, percentages, moves).
' UPDATEEXAMINEBOX fills lstExamine and pastrListExam together, and the selection handler reads
' them as a pair. Each option button and each examine choice adds one to pintMove.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Text

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub btnSaveGame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveGame.Click
        ' MessageBox.Show returns a DialogResult, and DialogResult.No has the same value (7) as
        ' vbNo, so the comparison holds under Option Strict Off.
        Dim intAnswer As Integer = MessageBox.Show("Saving Current Game? (will overwrite any existing file)", "Confirmation Needed...", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        If intAnswer = vbNo Then 'cancel
            Exit Sub
        End If
        TextBox1.Text = ""
        Dim textb As StringBuilder

        Dim objCrypt As crypt
        objCrypt = New crypt("encrypt")
        Dim i As Integer
        Dim j As Integer
        Dim intLevel As Integer
        Dim intRoom As Integer
        ' The save file is the player's name plus ".ADV" in the current directory. Saving again
        ' under the same name replaces it.
        Dim strFileName2 As String = pstrPlayername & ".ADV"
        TextBox1.Text = pstrPlayername & Chr(13) & Chr(10) 'playername
        'save players attributes
        For i = 1 To 30 'SAVE PLAYER ATTRIBUTES
            ' Attribute lines take the form "index,value", for example "3,120", so the index can
            ' be read back along with the value.
            TextBox1.Text = TextBox1.Text & i & "," & paintPlayer(i) & Chr(13) & Chr(10)
        Next
        ' Only the level held in paintPlayer(1) is written, with its rooms 1 to 144 in order.
        ' Every line is tagged "(level,room) #".
        intLevel = paintPlayer(1)
        intRoom = 1
        For i = 1 To 144
            ' Each room writes 6 lines (two descriptions and the four exits), then 7 item lines, 4
            ' examine lines and 5 option lines, 22 lines in all. Room 15 writes 30 item lines
            ' instead, 45 lines in all.
            TextBox1.Text = TextBox1.Text & "(" & intLevel & "," & intRoom & ") #" & paintRoomDesc(intLevel, intRoom) & Chr(13) & Chr(10)
            TextBox1.Text = TextBox1.Text & "(" & intLevel & "," & intRoom & ") #" & paintRoomDesc2(intLevel, intRoom) & Chr(13) & Chr(10)
            TextBox1.Text = TextBox1.Text & "(" & intLevel & "," & intRoom & ") #" & paintNorth(intLevel, intRoom) & Chr(13) & Chr(10)
            TextBox1.Text = TextBox1.Text & "(" & intLevel & "," & intRoom & ") #" & paintSouth(intLevel, intRoom) & Chr(13) & Chr(10)
            TextBox1.Text = TextBox1.Text & "(" & intLevel & "," & intRoom & ") #" & paintEast(intLevel, intRoom) & Chr(13) & Chr(10)
            TextBox1.Text = TextBox1.Text & "(" & intLevel & "," & intRoom & ") #" & paintWest(intLevel, intRoom) & Chr(13) & Chr(10)
            If intRoom <> 15 Then 'for all rooms except the brick house, which holds 30 items
                For j = 1 To 7 'ITEMS
                    TextBox1.Text = TextBox1.Text & "(" & intLevel & "," & intRoom & ") #" & paintRoomItem(intLevel, intRoom, j) & Chr(13) & Chr(10)
                Next
            Else
                For j = 1 To 30 'brick house
                    TextBox1.Text = TextBox1.Text & "(" & intLevel & "," & intRoom & ") #" & paintRoomItem(intLevel, intRoom, j) & Chr(13) & Chr(10)
                Next
            End If
            For j = 1 To 4 'EXAMINE
                TextBox1.Text = TextBox1.Text & "(" & intLevel & "," & intRoom & ") #" & paintRoomExam(intLevel, intRoom, j) & Chr(13) & Chr(10)
            Next
            For j = 1 To 5 'OPTION
                TextBox1.Text = TextBox1.Text & "(" & intLevel & "," & intRoom & ") #" & paintRoomOption(intLevel, intRoom, j) & Chr(13) & Chr(10)
            Next
            intRoom = intRoom + 1
        Next
        ' The visit flags, 30 specials, move count and version follow the rooms. The full text
        ' runs 1 + 30 + 143×22 + 45 + 144 + 30 + 2 = 3398 lines.
        For j = 1 To 144
            TextBox1.Text = TextBox1.Text & pablnRoomVisit(j) & Chr(13) & Chr(10)
        Next
        For j = 1 To 30
            TextBox1.Text = TextBox1.Text & paintSpecial(j) & Chr(13) & Chr(10)
        Next
        TextBox1.Text = TextBox1.Text & pintMove & Chr(13) & Chr(10)
        TextBox1.Text = TextBox1.Text & pstrVersion & Chr(13) & Chr(10)
        ' objCrypt is pointed at the temp path, so the temp file has to be written and closed
        ' before cryptIt runs, and deleted only afterwards.
        objCrypt.filetoopen = "c:\ccavtmp"
        objCrypt.filetosave = strFileName2
        objCrypt.password = "13579246"
        Dim txt As String
        txt = TextBox1.Text
        If txt.Length < 1 Then
            MsgBox("Nothing in hidden textbox to encrypt.")
            Exit Sub
        End If

        Dim filename As String = "c:\ccavtmp"
        ' FileMode.Create truncates any temp file left over from an earlier save, so stale text
        ' never reaches cryptIt.
        Dim fs As FileStream = New FileStream(filename, FileMode.Create, FileAccess.Write, FileShare.None)
        Dim w As StreamWriter = New StreamWriter(fs)
        w.WriteLine(txt)
        w.Close()
        fs.Close()

        textb = objCrypt.cryptIt 'make sure to do this to actually encrypt!
        ' The Try covers only the deletion of the temp file, so the error message appears only if
        ' that delete throws.
        Try
            Dim objTempFile As New FileInfo("c:\ccavtmp")
            objTempFile.Delete()
        Catch ex As Exception
            MsgBox("ERROR SAVING FILE!")
        End Try
    End Sub
    ''' <summary>
    ''' Slot 1 holds the highest score. A player's name appears in at most one slot after this runs,
    ''' because an existing entry is removed before the new one is placed.
    ''' </summary>
    Public Sub SETHIGHSCORE()
        Dim intRank As Integer = 0
        Dim intOldRank As Integer = 0
        Dim intr As Integer
        Dim i As Integer
        Dim j As Integer
        ' Counting down means the last match wins, so intOldRank ends at the lowest slot holding
        ' this name, or 0 when the name is not listed.
        For i = 10 To 1 Step -1
            If pstrPlayername = pastrHOF(i) Then
                intOldRank = i
            End If
        Next
        If intOldRank <> 0 Then
            ' The top slot needs no reordering. A higher score simply replaces it, and the method
            ' ends whether or not it did.
            If intOldRank = 1 Then
                If paintPlayer(3) > paintHOF(1) Then
                    pastrHOF(1) = pstrPlayername
                    paintHOF(1) = paintPlayer(3)
                    ' The percentage is paintPlayer(4) as a share of pintCompletion. For example,
                    ' 30 of 120 gives 25.
                    paintHOFP(1) = paintPlayer(4) / pintCompletion * 100
                    paintHOFM(1) = pintMove
                    UPDATEHIGHSCORE()
                End If
                Exit Sub
            ElseIf intOldRank = 0 Then

            Else
                ' A lower or equal score leaves the table alone. A higher score first removes the
                ' old entry by pulling slots intOldRank+1 to 10 up one place.
                If paintPlayer(3) <= paintHOF(intOldRank) Then
                    Exit Sub
                Else
                    ' After this pull-up, slot 10 still repeats its old entry. The insertion shift
                    ' below always overwrites slot 10, so the duplicate does not survive.
                    For intr = intOldRank To 9
                        pastrHOF(intr) = pastrHOF(intr + 1)
                        paintHOF(intr) = paintHOF(intr + 1)
                        paintHOFP(intr) = paintHOFP(intr + 1)
                        paintHOFM(intr) = paintHOFM(intr + 1)
                    Next
                End If
            End If
        End If
        ' intRank becomes the lowest slot whose score the player meets or beats. On a tie the new
        ' entry goes above the old one. Example: with scores 90, 80, 70, ... a score of 75 gives
        ' intRank = 3.
        For i = 10 To 1 Step -1
            If paintPlayer(3) >= paintHOF(i) Then
                intRank = i
            End If
        Next
        ' Entries from intRank down move one slot lower, and the old tenth entry is dropped.
        For j = 10 To intRank + 1 Step -1
            pastrHOF(j) = pastrHOF(j - 1)
            paintHOF(j) = paintHOF(j - 1)
            paintHOFP(j) = paintHOFP(j - 1)
            paintHOFM(j) = paintHOFM(j - 1)
        Next
        ' The player is written into the freed slot, and the whole table is saved at once through
        ' UPDATEHIGHSCORE.
        pastrHOF(intRank) = pstrPlayername
        paintHOF(intRank) = paintPlayer(3)
        paintHOFP(intRank) = paintPlayer(4) / pintCompletion * 100
        paintHOFM(intRank) = pintMove
        UPDATEHIGHSCORE()

    End Sub

    ''' <summary>
    ''' Writes 41 lines: 10 names, 10 scores, 10 percentages, 10 move counts, then the version. They
    ''' go through the same temp-file and cryptIt sequence as the game save.
    ''' </summary>
    Public Sub UPDATEHIGHSCORE()
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        Dim strFileName2 As String = "HOF.DAT"

        TextBox1.Text = ""
        Dim textb As StringBuilder

        Dim objCrypt As crypt
        objCrypt = New crypt("encrypt")

        For i = 1 To 10
            TextBox1.Text = TextBox1.Text & pastrHOF(i) & Chr(13) & Chr(10)
        Next
        For j = 1 To 10
            TextBox1.Text = TextBox1.Text & paintHOF(j) & Chr(13) & Chr(10)
        Next
        For k = 1 To 10
            TextBox1.Text = TextBox1.Text & paintHOFP(k) & Chr(13) & Chr(10)
        Next
        For l = 1 To 10
            TextBox1.Text = TextBox1.Text & paintHOFM(l) & Chr(13) & Chr(10)
        Next
        TextBox1.Text = TextBox1.Text & pstrVersion & Chr(13) & Chr(10)
        ' The temp path is shared with btnSaveGame_Click. Both methods write, crypt and delete it
        ' in sequence on the UI thread.
        objCrypt.filetoopen = "c:\ccavtmp"
        objCrypt.filetosave = strFileName2
        objCrypt.password = "13579246"
        Dim txt As String
        txt = TextBox1.Text
        If txt.Length < 1 Then
            MsgBox("Nothing in hidden textbox to encrypt.")
            Exit Sub
        End If

        Dim filename As String = "c:\ccavtmp"
        Dim fs As FileStream = New FileStream(filename, FileMode.Create, FileAccess.Write, FileShare.None)
        Dim w As StreamWriter = New StreamWriter(fs)
        w.WriteLine(txt)
        w.Close()
        fs.Close()

        textb = objCrypt.cryptIt

        Dim objTempFile As New FileInfo("c:\ccavtmp")
        objTempFile.Delete()
    End Sub

    ''' <summary>
    ''' Writes the same four blocks of ten directly to HOF.DAT as plain text, with no version line
    ''' and no crypt step. Any exception is shown with the file name as the caption.
    ''' </summary>
    Public Sub UPDATEHIGHSCORE2()
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        Dim strFileName As String = "HOF.DAT"

        ' Create an instance of StreamWriter to write text to a file.
        Try
            Dim sw As StreamWriter = File.CreateText(strFileName)
            ' Write name
            For i = 1 To 10
                sw.WriteLine(pastrHOF(i))
            Next
            For j = 1 To 10
                sw.WriteLine(paintHOF(j))
            Next
            For k = 1 To 10
                sw.WriteLine(paintHOFP(k))
            Next
            For l = 1 To 10
                sw.WriteLine(paintHOFM(l))
            Next
            sw.Close()
        Catch exp As Exception
            ' Let the user know what went wrong.
            MessageBox.Show(exp.Message, strFileName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    Private Sub lstExamine_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstExamine.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected, for example after UPDATEEXAMINEBOX clears
        ' the list. In that case nothing is counted or printed.
        If lstExamine.SelectedIndex < 0 Then
            Exit Sub
        End If
        pintMove = pintMove + 1
        rtxtEvent.Text += "[" & pstrPlayername & " examines " & lstExamine.Items(lstExamine.SelectedIndex) & "]" & Chr(13) & Chr(10)
        ' pastrListExam is 1-based and filled in list order, so list index n maps to
        ' pastrListExam(n + 1).
        rtxtEvent.Text += pastrListExam(lstExamine.SelectedIndex + 1) & Chr(13) & Chr(10)
        ' Putting the caret at the end of the text and focusing the box scrolls the newest event
        ' lines into view.
        rtxtEvent.SelectionStart = Len(rtxtEvent.Text)
        rtxtEvent.Focus()
        Label17.Focus()
        ' Two lines were just added: the "[... examines ...]" line and the description.
        mintEventLine += 2
        Select Case paintPlayer(1)
            Case 1
                Select Case paintPlayer(2)
                    Case 13
                        ' The comparison relies on the exact text UPDATEEXAMINEBOX builds,
                        ' "SOUTH:" followed by pastrDirection. It only matches when that exit's
                        ' direction name is "Dense trees".
                        If lstExamine.Items(lstExamine.SelectedIndex) = "SOUTH:Dense trees" Then
                            rtxtEvent.Text += "You found a small forest path leading to a hill!" & Chr(13) & Chr(10)
                            ' The same value is set in room 25's north exit and room 13's south
                            ' exit, so the path opens the same way whichever room it is found
                            ' from.
                            paintNorth(1, 25) = 50
                            paintSouth(1, 13) = 50
                            UPDATEDISPLAY()
                        End If
                    Case 25
                        If lstExamine.Items(lstExamine.SelectedIndex) = "NORTH:Dense trees" Then
                            rtxtEvent.Text += "You found a small forest path leading to a hill!" & Chr(13) & Chr(10)
                            paintNorth(1, 25) = 50
                            paintSouth(1, 13) = 50
                            UPDATEDISPLAY()
                        End If
                    Case 10 'room 1,10 (library)

                End Select
            Case 2
                Select Case paintPlayer(2)

                End Select
        End Select

    End Sub
    ''' <summary>
    ''' Each entry added to lstExamine gets its description in the matching slot of pastrListExam.
    ''' The selection handler depends on this one-to-one order.
    ''' </summary>
    Public Sub UPDATEEXAMINEBOX()

        Dim max As Integer
        Dim counter1 As Integer
        Dim counter2 As Integer

        lstExamine.Items.Clear()
        max = 0

        For counter1 = 1 To 4
            ' Examine slots are read as packed from slot 1. The first zero ends the scan, so
            ' anything after a gap is never listed.
            If paintRoomExam(paintPlayer(1), paintPlayer(2), counter1) = 0 Then
                Exit For
            Else
                lstExamine.Items.Add(pastrItem(paintRoomExam(paintPlayer(1), paintPlayer(2), counter1)))
                max += 1
                pastrListExam(max) = pastrItemExam(paintRoomExam(paintPlayer(1), paintPlayer(2), counter1))
            End If
        Next counter1

        Dim intEndItem As Integer
        ' Room 15 lists up to 30 items. Other rooms list only their first 5 item slots, although
        ' the game save writes 7 for each room.
        Select Case paintPlayer(2)
            Case 15
                intEndItem = 30
            Case Else
                intEndItem = 5
        End Select
        For counter2 = 1 To intEndItem
            If paintRoomItem(paintPlayer(1), paintPlayer(2), counter2) = 0 Then
                Exit For
            Else
                lstExamine.Items.Add(pastrItem(paintRoomItem(paintPlayer(1), paintPlayer(2), counter2)))
                max += 1
                pastrListExam(max) = pastrItemExam(paintRoomItem(paintPlayer(1), paintPlayer(2), counter2))
            End If
        Next counter2

        ' The four exits are always listed, even after the loops stop early. The brick house can
        ' reach 4 + 30 + 4 = 38 entries.
        lstExamine.Items.Add("NORTH:" & pastrDirection(paintNorth(paintPlayer(1), paintPlayer(2))))
        max += 1 'next open spaces
        pastrListExam(max) = pastrDirectExam(paintNorth(paintPlayer(1), paintPlayer(2)))

        lstExamine.Items.Add("SOUTH:" & pastrDirection(paintSouth(paintPlayer(1), paintPlayer(2))))
        max += 1 'next open spaces
        pastrListExam(max) = pastrDirectExam(paintSouth(paintPlayer(1), paintPlayer(2)))

        lstExamine.Items.Add("EAST:" & pastrDirection(paintEast(paintPlayer(1), paintPlayer(2))))
        max += 1 'next open spaces
        pastrListExam(max) = pastrDirectExam(paintEast(paintPlayer(1), paintPlayer(2)))

        lstExamine.Items.Add("WEST:" & pastrDirection(paintWest(paintPlayer(1), paintPlayer(2))))
        max += 1 'next open spaces
        pastrListExam(max) = pastrDirectExam(paintWest(paintPlayer(1), paintPlayer(2)))
    End Sub

    ''' <summary>
    ''' Each option button adds a move and sets pintOption from 1 to 5 before calling
    ''' OPTIONRESPONSE, which reads pintOption after it has been set.
    ''' </summary>
    Private Sub btnOpt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpt1.Click
        pintMove = pintMove + 1
        pintOption = 1
        OPTIONRESPONSE()
    End Sub

    Private Sub btnOpt2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpt2.Click
        pintMove = pintMove + 1
        pintOption = 2
        OPTIONRESPONSE()
    End Sub

    Private Sub btnOpt3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpt3.Click
        pintMove = pintMove + 1
        pintOption = 3
        OPTIONRESPONSE()
    End Sub

    Private Sub btnOpt4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpt4.Click
        pintMove = pintMove + 1
        pintOption = 4
        OPTIONRESPONSE()
    End Sub

    Private Sub btnOpt5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpt5.Click
        pintMove = pintMove + 1
        pintOption = 5
        OPTIONRESPONSE()
    End Sub
End Class
