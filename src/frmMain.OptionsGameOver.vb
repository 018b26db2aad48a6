Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public Sub OPTIONRESPONSE()
        ' Allows user to select option, and proceeds accordingly
        Dim sndClick As New SoundPlayer(".\WAV-GENERAL\Clickopt.WAV")
        sndClick.PlaySound()
        ' Only options 1 to 3 have labels, so choosing option 4 or 5 echoes nothing to the event
        ' log.
        Select Case pintOption
            Case 1
                rtxtEvent.Text &= "[" & lblOpt1.Text & "]" & vbNewLine
            Case 2
                rtxtEvent.Text &= "[" & lblOpt2.Text & "]" & vbNewLine
            Case 3
                rtxtEvent.Text &= "[" & lblOpt3.Text & "]" & vbNewLine
        End Select
        ' **Add here anything the player does, depending on which room they are in**
        Select Case paintPlayer(1) 'Which level?
            '/////////////////////////////
            '//Level 1 Room Options   //
            '/////////////////////////////
            Case 1
                ' The room table maps level, room and the chosen button to an event code. The
                ' cases below act on that code, not on the button number.
                Select Case paintRoomOption(paintPlayer(1), paintPlayer(2), pintOption)
                    Case 1 'Climb toward the daylight
                        ' Every move sets paintPlayer(2) and pblnNewRoom together. Keep them
                        ' paired when adding a destination.
                        paintPlayer(2) = 43
                        pblnNewRoom = True
                    Case 2 'Go back to the misty fissure
                        paintPlayer(2) = 4
                        pblnNewRoom = True
                    Case 3 'Crawl into the snake's hole
                        paintPlayer(2) = 37
                        pblnNewRoom = True
                    Case 4 'Try to climb the dome
                        ' No room change here, so the player stays put and only the hint is shown.
                        rtxtEvent.Text &= "The dome is unclimbable."
                        rtxtEvent.Text &= "Perhaps mentioning some magic word somewhere would enable you to climb up?" & vbNewLine
                    Case 5 'Squeeze through the mousehole
                        paintPlayer(2) = 31
                        pblnNewRoom = True
                    Case 6 'Go to the dusty hall
                        paintPlayer(2) = 21
                        pblnNewRoom = True
                    Case 7 'Crawl back to the tight passage
                        paintPlayer(2) = 18
                        pblnNewRoom = True
                    Case 8 'Squeeze into the alcove
                        paintPlayer(2) = 3
                        pblnNewRoom = True
                    Case 9 'Crawl to the tight passage
                        paintPlayer(2) = 18
                        pblnNewRoom = True
                    Case 10 'Walk to the dusty corridor
                        paintPlayer(2) = 11
                        pblnNewRoom = True
                    Case 11 'Climb the steep passage
                        paintPlayer(2) = 16
                        pblnNewRoom = True
                    Case 12 'Open the clam
                        Dim blnOpened As Boolean = False
                        For i As Integer = 1 To 7
                            ' paintSpecial(7) must still be 0. Setting it to 1 below means the
                            ' clam opens only once, even if it sits in more than one slot.
                            If paintRoomItem(1, 6, i) = 11 AndAlso paintSpecial(7) = 0 Then 'Giant Clam
                                rtxtEvent.Text &= "You opened the enormous clamp!" & vbNewLine
                                rtxtEvent.Text &= "A glistening pearl falls out of the clam and rolls away."
                                rtxtEvent.Text &= "Goodness, this must be an oyster!"
                                Dim sndDrop As New SoundPlayer(".\WAV-GENERAL\drop2.wav")
                                sndDrop.PlaySound()

                                paintSpecial(7) = 1
                                ' paintPlayer(3) is the score and paintPlayer(4) the treasure
                                ' count; the final percentage is worked out from the treasure
                                ' count.
                                paintPlayer(3) += 50
                                paintPlayer(4) += 1

                                paintRoomItem(1, 6, i) = 12 'Change to a pearl
                                ' Clearing the option removes it from the room so it cannot be
                                ' chosen again.
                                paintRoomOption(1, 6, 3) = 0

                                Dim k As Integer = 0
                                Dim n As Integer
                                ' The pearl goes into the first empty item slot of room 12.
                                For n = 1 To 7 'See where it could be dropped
                                    If paintRoomItem(1, 12, n) = 0 Then
                                        k = n
                                        Exit For
                                    End If
                                Next n
                                'If any, drop a pearl here.
                                paintRoomItem(1, 12, k) = 13
                                blnOpened = True
                            End If
                        Next i
                        If blnOpened = True Then
                        Else
                            rtxtEvent.Text &= "You could not open the clam!" & vbNewLine
                        End If
                    Case 13 'Crawl into the shell room
                        paintPlayer(2) = 6
                        pblnNewRoom = True
                    Case 14 'Slide down the sloping crack
                        paintPlayer(2) = 12
                        pblnNewRoom = True
                    Case 15 'Climb up to the shell room
                        paintPlayer(2) = 6
                        pblnNewRoom = True
                    Case 16 'Walk to the dusty corridor
                        paintPlayer(2) = 11
                        pblnNewRoom = True
                    Case 17 'Follow the draught
                        paintPlayer(2) = 17
                        pblnNewRoom = True
                    Case 18 'Go to the crossroads
                        paintPlayer(2) = 22
                        pblnNewRoom = True
                    Case 19 'Drop into the west pit
                        paintPlayer(2) = 90
                        pblnNewRoom = True
                    Case 20 'Fill a bottle with oil
                        Dim oilbottle As Integer = 0
                        ' Inventory lives in paintPlayer(20) to paintPlayer(30). Only the first
                        ' empty bottle (item 5) found is filled.
                        For k As Integer = 20 To 30
                            If paintPlayer(k) = 5 Then
                                oilbottle = k
                                Exit For
                            End If
                        Next k
                        If oilbottle = 0 Then
                            rtxtEvent.Text &= "You need something empty to fill up the oil!" & vbNewLine
                        Else
                            rtxtEvent.Text &= "You fill up the oil in the empty bottle that you are carrying." & vbNewLine
                            ' The empty bottle becomes the oil-filled bottle, item 28.
                            paintPlayer(oilbottle) = 28
                        End If
                    Case 21 'Go to the plant room
                        paintPlayer(2) = 24
                        pblnNewRoom = True
                    Case 22 'Slide down the chute
                        paintPlayer(2) = 65
                        pblnNewRoom = True
                    Case 23 'Enter the twisting passage
                        paintPlayer(2) = 89
                        pblnNewRoom = True
                    Case 24 'Climb the beanstalk
                        rtxtEvent.Text &= "You clamber up the plant and scurry through the hole at the top." & vbNewLine
                        paintPlayer(2) = 123
                        pblnNewRoom = True
                    Case 25 'Walk to the tall canyon
                        paintPlayer(2) = 35
                        pblnNewRoom = True
                    Case 26 'Fill a bottle with water
                        Dim waterbottle As Integer = 0
                        For k As Integer = 20 To 30
                            If paintPlayer(k) = 5 Then
                                waterbottle = k
                                Exit For
                            End If
                        Next k
                        If waterbottle = 0 Then
                            rtxtEvent.Text &= "You need something empty to fill up the water!" & vbNewLine
                        Else
                            rtxtEvent.Text &= "You fill up the water in the empty bottle that you are carrying." & vbNewLine
                            ' The empty bottle becomes the water-filled bottle, item 4.
                            paintPlayer(waterbottle) = 4
                        End If
                    Case 27 'Attack the dragon
                        rtxtEvent.Text &= "You killed a dragon with your bare hands. Unbelievable, eh!"

                        Dim sndPunch As New SoundPlayer(".\WAV-GENERAL\punch.wav")
                        sndPunch.PlaySound()

                        ' This is the same +50 score and +1 treasure as the clam, so both count
                        ' toward the completion percentage.
                        paintPlayer(3) = paintPlayer(3) + 50 'Special Achievement!
                        paintPlayer(4) = paintPlayer(4) + 1

                        paintSpecial(6) = 1 'Dragon is dead
                        paintRoomExam(1, 77, 1) = 219
                        ' Removing option 1 for room 77 stops the fight from being repeated.
                        ' Setting the room's examine text to 219 changes what the room shows
                        ' afterwards.
                        paintRoomOption(1, 77, 1) = 0  'Remove from event options

                        Call ADDITEM(14) 'Add the persian rug to the room
                    Case 28 'Go to the dripping room
                        paintPlayer(2) = 52
                        pblnNewRoom = True
                    Case 29 'Climb down the shaft
                        paintPlayer(2) = 125
                        pblnNewRoom = True
                    Case 30 'Climb up the long shaft
                        paintPlayer(2) = 34
                        pblnNewRoom = True
                    Case 31 'Climb the spiral staircase
                        paintPlayer(2) = 33
                        pblnNewRoom = True
                    Case 32 'Take the low tunnel
                        paintPlayer(2) = 94
                        pblnNewRoom = True
                    Case 33
                    Case 34 'Climb down the shaft
                        paintPlayer(2) = 125
                        pblnNewRoom = True
                    Case 35 'Climb down through the grate
                        paintPlayer(2) = 114
                        pblnNewRoom = True
                    Case 36 'Climb up through the grate
                        paintPlayer(2) = 50
                        pblnNewRoom = True
                    Case 37 'Pull up the plant
                        rtxtEvent.Text &= "The plant has exceptionally deep roots and cannot be pulled free." & vbNewLine
                    Case 38 'Climb the narrow stairs
                        paintPlayer(2) = 15
                        pblnNewRoom = True
                    Case 39 'Listen to the echo
                        rtxtEvent.Text &= "You hear a hollow voice:'Plugh...'" & vbNewLine
                    Case 40 'Drink from the stream
                        rtxtEvent.Text &= "The cold water tastes strongly of minerals, but it is not unpleasant." & vbNewLine
                End Select

            '///////////////////////////////////////
            '// Level 2 Room Options            //
            '///////////////////////////////////////
            Case 2
                Select Case paintRoomOption(paintPlayer(1), paintPlayer(2), pintOption)
                    Case 1
                End Select

        End Select
        ' This always adds 3, however many lines the event appended.
        mintEventLine = mintEventLine + 3
        Call UPDATEDISPLAY()
    End Sub
    Private Sub LstInventory_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstInventory.DoubleClick
        'Examines the selected item
        If LstInventory.SelectedIndex < 0 Then Exit Sub
        pintMove = pintMove + 1
        rtxtEvent.Text &= "[" & pstrPlayername & " examines " _
        & pastrItem(paintPlayer(LstInventory.SelectedIndex + 1 + 19)) & "]" & vbNewLine
        rtxtEvent.Text &= pastrItemExam(paintPlayer(LstInventory.SelectedIndex + 1 + 19)) & vbNewLine
        mintEventLine = mintEventLine + 2
        Call UPDATEDISPLAY()
    End Sub
    Private Sub btnMap_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frm As New frmMap
        frm.Activate()
        frm.ShowDialog()
    End Sub

    Public Sub GAMEOVER()
        ' Game has ended, one way or another.
        If pblnComplete = False Then
            Dim sndGameOver As New SoundPlayer(".\MIDI\Gameover.mid")
            sndGameOver.PlaySound()
        End If

        rtxtEvent.Text &= pstrGameover & vbNewLine
        ' Moving the caret to the end before focusing scrolls the log to the newest text.
        rtxtEvent.SelectionStart = Len(rtxtEvent.Text)
        rtxtEvent.Focus()

        ' The first message box always shows the incoming pstrGameover. For a completed game that
        ' text is then overwritten with the victory summary.
        MsgBox(pstrGameover)
        If pblnComplete = True Then
            Dim sndComplete As New SoundPlayer(".\MIDI\Complete.mid")
            sndComplete.PlaySound()

            pstrGameover = "You march through the hole and find yourself in the main office, "
            pstrGameover &= "where a cheering band of friendly elves carry the conquering adventurer (Yes,thats you) off to the sunset..." & vbNewLine
            pstrGameover &= "Congratulations! You have completed the game!!" & vbNewLine
            ' The / operator gives a Double, so 3 treasures of 12 gives 25. A zero pintCompletion
            ' yields Infinity or NaN rather than an exception.
            pstrGameover += "Your final score is " & paintPlayer(3) & " (" & (paintPlayer(4) / pintCompletion * 100) & "%)"
            pstrGameover &= " achieved in " & pintMove & " moves..."
            rtxtEvent.Text &= pstrGameover & vbNewLine
            rtxtEvent.Text &= "(Game over with plenty of treasures on hand...Click End Game to back to Title Screen!)" & vbNewLine

            MsgBox(pstrGameover)
        End If

        ' The caret is moved again because more text may have been appended since the first
        ' scroll.
        rtxtEvent.SelectionStart = Len(rtxtEvent.Text)
        rtxtEvent.Focus()
        ' Only a score strictly above the tenth hall-of-fame entry qualifies, so a tie does not
        ' enter the table.
        If paintPlayer(3) > paintHOF(10) Then
            Call SETHIGHSCORE()
        End If
        ' Disabling every control, including saving, ends input so no further moves can follow
        ' game over.
        btnNorth.Enabled = False
        btnSouth.Enabled = False
        btnEast.Enabled = False
        btnWest.Enabled = False
        btnOpt1.Enabled = False
        btnOpt2.Enabled = False
        btnOpt3.Enabled = False
        btnOpt4.Enabled = False
        btnOpt5.Enabled = False
        btnUseItem.Enabled = False
        btnPick.Enabled = False
        btnDrop.Enabled = False
        btnSay.Enabled = False
        lstExamine.Enabled = False
        LstInventory.Enabled = False
        btnSaveGame.Enabled = False
    End Sub
    Private Sub btnSay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSay.Click
        ' Select options to issue commands to objects in
        ' various places.
        pintMove = pintMove + 1
        Dim frm As New frmSay
        frm.Activate()
        ' The dialog is modal, so pstrResponse is read only after it closes. It is appended with
        ' no newline of its own.
        frm.ShowDialog()
        rtxtEvent.Text &= pstrResponse
        Call UPDATEDISPLAY()
    End Sub

End Class
