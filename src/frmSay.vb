' Collects a typed phrase, turns it into an echo line plus outcome text in the shared
' pstrResponse, and applies magic-word effects to shared game arrays before the form closes.
' PROCESSTEXT trims and upper-cases the input and then matches it against each magic word. A match
' may change paintPlayer(2), which the messages present as the player's location, set pblnNewRoom,
' add 50 to paintPlayer(3), add one to paintPlayer(4) and play a WAV file. Enter or the Say button
' processes the text and closes; Escape closes without processing; Cancel empties pstrResponse and
' closes.
Option Strict Off
Option Explicit On
Public Class frmSay
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	
	''' <summary>
	''' Clearing pstrResponse here is required because PROCESSTEXT appends to it rather than
	''' assigning, so text from an earlier use would otherwise be reported again.
	''' </summary>
	Private Sub frmSay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		txtSay.Text = ""
		pstrResponse = ""
        txtSay.Focus()
	End Sub
	Private Sub btnSay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSay.Click
		PROCESSTEXT()
		Me.Close()
	End Sub
	
	''' <summary>
	''' Escape closes without calling PROCESSTEXT, so pstrResponse stays empty as Load left it.
	''' </summary>
	Private Sub txtSay_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSay.KeyUp
		If e.KeyCode = Keys.Escape Then
			Me.Close()
		End If
		If e.KeyCode = Keys.Enter Then
			PROCESSTEXT()
			Me.Close()
		End If
	End Sub
	
	''' <summary>
	''' The magic words below are matched only after normalising the input, so " plugh " and "Plugh"
	''' both reach the PLUGH case.
	''' </summary>
	Public Sub PROCESSTEXT()
		Dim strWord As String
		Dim intCount As Integer
		Dim intNumberOfItemsInRoom As Integer
		Dim intNumberOfValuables As Integer
		strWord = txtSay.Text
		strWord = Trim(strWord)
		strWord = UCase(strWord)
		' The echo uses the trimmed, upper-cased word, while the Case Else message below quotes
		' txtSay.Text as typed.
		pstrResponse = pstrResponse & "[SAY " & strWord & "]" & Chr(13) & Chr(10)
        Select Case strWord
            Case "PLUGH"
                '=========================================================================================
                'Secret Magic Word No.1
                '=========================================================================================
                pstrResponse = pstrResponse & "You mentioned the magic word:'PLUGH'..." & Chr(13) & Chr(10)
                Dim sndSound As New SoundPlayer(".\WAV-GENERAL\1.WAV")
                sndSound.PlaySound()

                ' PLUGH moves the player from 15 to 9, and from 9 or 144 back to 15; any other
                ' location leaves everything unchanged.
                Select Case paintPlayer(2)
                    Case 15
                        pstrResponse = pstrResponse & "You found yourself in a different location." & Chr(13) & Chr(10)
                        paintPlayer(2) = 9
                        pblnNewRoom = True
                    Case 9, 144
                        pstrResponse = pstrResponse & "You are back to the brick house!" & Chr(13) & Chr(10)
                        paintPlayer(2) = 15
                        pblnNewRoom = True
                    Case Else
                        pstrResponse = pstrResponse & "Nothing happened..." & Chr(13) & Chr(10)
                End Select
            Case "XYZY"
                '=========================================================================================
                'Secret Magic Word No.2.
                '=========================================================================================
                pstrResponse = pstrResponse & "You mentioned the magic word:'XYZY'..." & Chr(13) & Chr(10)

                Dim sndSound3 As New SoundPlayer(".\WAV-GENERAL\3.WAV")
                sndSound3.PlaySound()

                ' XYZY sends the player from 15 or 34 to 112, and from 112 back to 15.
                Select Case paintPlayer(2)
                    Case 15, 34
                        pstrResponse = pstrResponse & "You found yourself in a different location." & Chr(13) & Chr(10)
                        paintPlayer(2) = 112
                        pblnNewRoom = True
                        ' Overwriting the value 4 with 34 makes this reward one-time: on a later
                        ' XYZY the test fails, so paintPlayer(3) and paintPlayer(4) are not raised
                        ' again.
                        If paintRoomOption(1, 34, 1) = 4 Then
                            paintRoomOption(1, 34, 1) = 34
                            paintPlayer(4) += 1
                            paintPlayer(3) += 50
                        End If
                    Case 112
                        pstrResponse = pstrResponse & "You are back to the brick house!" & Chr(13) & Chr(10)
                        paintPlayer(2) = 15
                        pblnNewRoom = True
                    Case Else
                        pstrResponse = pstrResponse & "Nothing happened..." & Chr(13) & Chr(10)
                End Select
            Case "PLOVER"
                '=========================================================================================
                'Secret Magic Word No.3.
                '=========================================================================================
                pstrResponse = pstrResponse & "You mentioned the magic word:'PLOVER'..." & Chr(13) & Chr(10)

                Dim sndSound2 As New SoundPlayer(".\WAV-GENERAL\2.WAV")
                sndSound2.PlaySound()

                ' PLOVER only swaps 9 and 48, so saying it twice returns the player to the start.
                Select Case paintPlayer(2)
                    Case 9
                        pstrResponse = pstrResponse & "You found yourself in a different location." & Chr(13) & Chr(10)
                        paintPlayer(2) = 48
                        pblnNewRoom = True
                    Case 48
                        pstrResponse = pstrResponse & "You found yourself in a different location." & Chr(13) & Chr(10)
                        paintPlayer(2) = 9
                        pblnNewRoom = True
                    Case Else
                        pstrResponse = pstrResponse & "Nothing happened..." & Chr(13) & Chr(10)
                End Select
            Case "FEE FIE FOE FOO", "FEEFIEFOEFOO"
                '=========================================================================================
                'Secret Magic Word No.4.
                '=========================================================================================
                pstrResponse = pstrResponse & "You mentioned the magic word:'FEE FIE FOE FOO'..." & Chr(13) & Chr(10)

                Dim sndSound4 As New SoundPlayer(".\WAV-GENERAL\4.WAV")
                sndSound4.PlaySound()

                ' This flag test must come before the flag is set below; in the reverse order the
                ' first successful use would also append "Nothing happened...". Values other than
                ' 0 or 1 produce neither message.
                If paintSpecial(3) = 1 Then
                    pstrResponse = pstrResponse & "Nothing happened..."
                End If
                If paintSpecial(3) = 0 Then
                    If paintPlayer(2) = 122 Then
                        pstrResponse = pstrResponse & "A nest of golden eggs appeared in the room!" & Chr(13) & Chr(10)
                        paintSpecial(3) = 1
                        '=============================================
                        'Adding a nest of golden eggs to the room...
                        '=============================================
                        Dim objMain As New frmMain
                        ' Both branches add item 23 and the same rewards and differ only in the
                        ' message, so being in 122 changes only the wording.
                        objMain.ADDITEM(23)
                        paintPlayer(4) = paintPlayer(4) + 1
                        paintPlayer(3) = paintPlayer(3) + 50
                    Else
                        pstrResponse = pstrResponse & "You heard some faint noice in the distance room." & Chr(13) & Chr(10)
                        paintSpecial(3) = 1
                        Dim objMain As New frmMain
                        '=============================================
                        'Adding a nest of golden eggs to the room...
                        '=============================================
                        objMain.ADDITEM(23)
                        paintPlayer(4) = paintPlayer(4) + 1
                        paintPlayer(3) = paintPlayer(3) + 50
                    End If
                End If
            Case "PHILOS"
                '=========================================================================================
                'Secret Magic Word No.5.
                '=========================================================================================
                pstrResponse = pstrResponse & "You mentioned the magic word:'PHILOS'..." & Chr(13) & Chr(10)

                Dim sndSound5 As New SoundPlayer(".\WAV-GENERAL\5.WAV")
                sndSound5.PlaySound()

                ' Checks item slots 1 to 30 of paintRoomItem(1, 15, ·). Codes in the list below
                ' count as valuables, 0 marks an empty slot, and any other code counts as an
                ' ordinary item. Both counters start at 0 as Integer locals.
                For intCount = 1 To 30
                    Select Case paintRoomItem(1, 15, intCount)
                        Case 7, 8, 9, 10, 13, 14, 15, 16, 17, 19, 20, 21, 22, 23, 24, 25, 27, 30, 31, 33
                            intNumberOfValuables += 1
                        Case 0
                            'Nothing...
                        Case Else
                            intNumberOfItemsInRoom += 1
                    End Select
                Next
                ' This line is kept only when the player is not at 15; both outcomes below assign
                ' pstrResponse instead of appending, which drops this line and the [SAY ...] echo.
                pstrResponse = pstrResponse & "Nothing happened..." & Chr(13) & Chr(10)
                If paintPlayer(2) = 15 Then
                    ' Worked example with 19 valuables and 3 ordinary items: 50 for the move, plus
                    ' 3 × 10 = 30, plus the 50 bonus, raises paintPlayer(3) by 130. With 20
                    ' valuables the bonus is skipped and the total is 80.
                    If intNumberOfValuables >= 19 Then
                        pstrResponse = "You have found at least 19 valuable treasures from the cave!" & Chr(13) & Chr(10)
                        pstrResponse = pstrResponse & "Now you find yourself in a different room!" & Chr(13) & Chr(10)
                        paintPlayer(2) = 144
                        paintPlayer(3) = paintPlayer(3) + 50
                        paintPlayer(4) = paintPlayer(4) + 1
                        pblnNewRoom = True
                        '=============================================================
                        'Leave point...
                        '=============================================================
                        paintPlayer(3) = paintPlayer(3) + (intNumberOfItemsInRoom * 10)
                        If intNumberOfValuables = 19 Then
                            'If the player exit with 19 treasures, there will be a BONUS.
                            paintPlayer(3) = paintPlayer(3) + 50
                        End If
                    Else
                        pstrResponse = "Nothing happened...Perhaps you have found not enough treasures in this room?" & Chr(13) & Chr(10)
                    End If
                End If
            Case "HELLO"
                pstrResponse = pstrResponse & "You greet hello but nothing happened." & Chr(13) & Chr(10)
            ' Input that was blank or only spaces reaches this case after Trim.
            Case ""
                pstrResponse = pstrResponse & pstrPlayername & " says nothing..."
            Case Else
                pstrResponse = pstrResponse & "You say:'" & txtSay.Text & "'" & Chr(13) & Chr(10)
                pstrResponse = pstrResponse & "Nothing happened..." & Chr(13) & Chr(10)
        End Select
	End Sub
	
    ''' <summary>
    ''' Emptying pstrResponse discards anything appended earlier in this use of the form.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		'Cancel the say command...
        pstrResponse = ""
		Me.Close()
	End Sub
End Class
