Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub btnUseItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUseItem.Click
        pintMove = pintMove + 1

        Dim blnRemoveItem As Boolean = False
        Dim blnUse As Boolean
        Dim vintResponse, vintRow As Integer
        Dim objsound As SoundPlayer

        'Show that the user has no item to use
        If paintPlayer(20) = 0 Then
            rtxtEvent.Text &= "[USE]" & vbCrLf
            rtxtEvent.Text &= pstrPlayername & " has no item in possesion to use!" & vbCrLf
            mintEventLine = mintEventLine + 1
            Call UPDATEDISPLAY()
            Exit Sub
        End If

        'Ask the user which item he want to use
        Call GETRESPONSE(3)
        vintResponse = CInt(pstrResponse)
        ' Only slots 1 to 11 exist, so any other number becomes 0 and is handled as a cancel. A
        ' number past the last filled slot points at a zero entry and is also a cancel. Example:
        ' choosing 3 reads paintPlayer(22).
        If vintResponse > 11 OrElse vintResponse < 0 Then
            vintResponse = 0
        End If

        'Say the action cancelled
        If vintResponse = 0 OrElse paintPlayer(vintResponse + 19) = 0 Then
            rtxtEvent.Text &= "[USE NOTHING]" & vbCrLf
            rtxtEvent.Text &= pstrPlayername & " decided not to use any items." & vbCrLf
            mintEventLine = mintEventLine + 1
            Call UPDATEDISPLAY()
            Exit Sub
        End If

        blnUse = False
        ' The item code in the chosen slot picks the action. blnUse marks that a location-specific
        ' action happened, so the generic reply is skipped. blnRemoveItem marks that the item
        ' leaves the inventory after this Select.
        Select Case paintPlayer(vintResponse + 19)
            Case 5, 8, 10, 11, 12, 13, 14, 15, 16, 17, 19, 20, 21, 22, 24, 25, 27, 30, 31
                'Items that have no use
                rtxtEvent.Text &= "[USE " & UCase(pastrItem(paintPlayer(vintResponse + 19))) & "]" & vbCrLf
                rtxtEvent.Text &= "Nothing happened...It is of no use here." & vbCrLf

            Case 1 'Keys
                rtxtEvent.Text &= "[USE KEYS]" & vbCrLf

                'Lock or unlock the grate from (1,114)
                If paintPlayer(1) = 1 AndAlso paintPlayer(2) = 114 Then
                    ' The grate is shared by rooms 114 and 50 of level 1, so both rooms' exam
                    ' values and options always change together. 205 is read as locked and any
                    ' other value as open.
                    If paintRoomExam(1, 114, 1) = 205 Then
                        rtxtEvent.Text &= "You unlock the grate using the keys." & vbCrLf
                        paintRoomExam(1, 114, 1) = 206
                        paintRoomExam(1, 50, 1) = 206
                        ' Options 35 and 36 exist only while the grate is open; locking clears
                        ' them to 0.
                        paintRoomOption(1, 50, 1) = 35
                        paintRoomOption(1, 114, 1) = 36
                        blnUse = True
                    Else
                        rtxtEvent.Text &= "You locked the opened grate." & vbCrLf
                        paintRoomExam(1, 114, 1) = 205
                        paintRoomExam(1, 50, 1) = 205
                        paintRoomOption(1, 50, 1) = 0
                        paintRoomOption(1, 114, 1) = 0
                        blnUse = True
                    End If
                End If

                'Lock or unlock the grate from (1,50)
                If paintPlayer(1) = 1 AndAlso paintPlayer(2) = 50 Then
                    If paintRoomExam(1, 50, 1) = 205 Then
                        rtxtEvent.Text &= "You unlock the grate using the keys." & vbCrLf
                        paintRoomExam(1, 114, 1) = 206
                        paintRoomExam(1, 50, 1) = 206
                        paintRoomOption(1, 50, 1) = 35
                        paintRoomOption(1, 114, 1) = 36
                        blnUse = True
                    Else
                        rtxtEvent.Text &= "You locked the opened grate." & vbCrLf
                        paintRoomExam(1, 114, 1) = 205
                        paintRoomExam(1, 50, 1) = 205
                        paintRoomOption(1, 50, 1) = 0
                        paintRoomOption(1, 114, 1) = 0
                        blnUse = True
                    End If
                End If

                'Unlock the bear at (1,57)
                If paintPlayer(1) = 1 AndAlso paintPlayer(2) = 57 Then
                    ' paintSpecial(5) is 0 before feeding, 1 after feeding and 2 after the bear is
                    ' freed. At 2 neither case applies, blnUse stays False and the keys get the
                    ' no-use reply.
                    Select Case paintSpecial(5)
                        Case 0 'GAMEOVER - The bear is still hungry
                            pstrGameover = "The hungry bear eats you up as you try to unlock him!"
                            pblnGameOver = True
                            blnUse = True
                            objsound = New SoundPlayer(".\WAV-GENERAL\Dying.wav")
                            objsound.PlaySound()
                        Case 1 'The bear is tame
                            rtxtEvent.Text &= "You unlocked the bear from the golden chain." & vbCrLf
                            ' Setting 2 stops a second unlock. Items 31 and 29 go into the current
                            ' room, not the inventory.
                            paintSpecial(5) = 2
                            ADDITEM(31)
                            ADDITEM(29)
                            paintRoomExam(1, 57, 1) = 0
                            blnUse = True
                    End Select
                End If

                If blnUse Then Exit Select
                rtxtEvent.Text &= "You find the keys of no use here." & vbCrLf

            Case 2 'Brass Lamp - [Lighting]
                rtxtEvent.Text &= "[SWITH ON THE LAMP]" & vbCrLf
                rtxtEvent.Text &= "You switch on the brass lamp." & vbCrLf
                ' The lamp stays in its slot and only swaps between codes 2 and 3, so it is never
                ' removed.
                paintPlayer(vintResponse + 19) = 3 'Change to a bright lamp
                Exit Select

            Case 3 'Lamp
                rtxtEvent.Text &= "[SWITH OFF THE LAMP]" & vbCrLf
                rtxtEvent.Text &= "You switch off the brass lamp." & vbCrLf
                paintPlayer(vintResponse + 19) = 2 'Change back to the brass lamp
                Exit Select

            Case 4 ' Bottle of Water
                If paintPlayer(2) = 24 Then
                    'Pour the bottle of water on the plant at (2,24)
                    rtxtEvent.Text &= "[POUR WATER ON THE PLANT]" & vbCrLf
                    objsound = New SoundPlayer(".\WAV-GENERAL\pour.wav")
                    objsound.PlaySound()

                    ' Each of the first two waterings scores and turns the bottle into item 5,
                    ' which the no-use case handles. Any value above 2 leaves the bottle
                    ' unchanged.
                    Select Case paintSpecial(2)
                        Case 0 'Plant is fertilised the first time --> Grow to small beanstalk
                            rtxtEvent.Text &= "Nourished with water, the plant grows to a 12-foot beanstalk!" & vbCrLf
                            paintPlayer(3) += 50
                            paintPlayer(4) += 1
                            paintSpecial(2) = 1
                            paintPlayer(vintResponse + 19) = 5
                        Case 1 'Plant grow into stomp --> Grow up to the hole
                            rtxtEvent.Text &= "Nourished with water, the plant grows to a gigantic beanstalk stretchin up to the hole!" & vbCrLf
                            paintPlayer(3) += 50
                            paintPlayer(4) += 1
                            paintSpecial(2) = 2
                            paintPlayer(vintResponse + 19) = 5
                            ' Only the second growth sets the third option of room 24.
                            paintRoomOption(1, 24, 3) = 24
                        Case 2 'No further growth 
                            rtxtEvent.Text &= "Nothing happen to the gigantic beanstalk. It should have had enough water." & vbCrLf
                            paintPlayer(vintResponse + 19) = 5
                        Case Else
                    End Select

                Else
                    'Show that the water bottle is of no use here
                    rtxtEvent.Text &= "[USE BOTTLE WATER]" & vbCrLf
                    rtxtEvent.Text &= "There is no particular use of bottled water here." & vbCrLf
                End If

            Case 6 'Food
                ' Feeding works only while paintSpecial(5) is 0. It moves the bear to 1, which the
                ' keys case needs for an unlock without game over, and the food leaves the
                ' inventory.
                If paintPlayer(1) = 1 AndAlso paintPlayer(2) = 57 AndAlso paintSpecial(5) = 0 Then 'Food using at the bear
                    rtxtEvent.Text &= "[FEED BEAR WITH THE FOOD]" & vbCrLf
                    rtxtEvent.Text &= "The bear eagerly wolfs down all your food after which he seems to calm down"
                    rtxtEvent.Text &= "and even becomes rather friendly to you." & vbCrLf
                    paintRoomExam(1, 57, 1) = 225 'Change the bear from angry to tame
                    blnRemoveItem = True
                    paintSpecial(5) = 1
                    blnUse = True
                End If

                If blnUse Then Exit Select
                'Show "tasting" the food
                rtxtEvent.Text &= "[TRY THE FOOD]" & vbCrLf
                rtxtEvent.Text &= "You sample some food and it is delicious!"
                rtxtEvent.Text &= "You decided to leave some, perhaps for use later in the cave adventure." & vbCrLf

            Case 7, 33 'Money

                'PROGRAMMING TRAP
                If paintPlayer(vintResponse + 19) = 7 Then
                    rtxtEvent.Text &= "[OFFER TO TROLL BARS OF SILVER]" & vbCrLf
                End If

                If paintPlayer(vintResponse + 19) = 33 Then
                    rtxtEvent.Text &= "[OFFER TO TROLL SILVER COINS]" & vbCrLf
                End If

                ' paintSpecial(4) is 0 while the troll is at room 83, 1 after it took the eggs and
                ' 2 after the bear chased it off.
                If paintPlayer(1) = 1 AndAlso paintPlayer(2) = 83 AndAlso paintSpecial(4) = 0 Then
                    rtxtEvent.Text &= "'I am not interested in anything made of silver!' says Troll" & vbCrLf
                End If

                '(1,71) represents the trading area after the user had throw the golden eggs
                'paintSpecial(4) = 1 means the troll had take the golden eggs
                If paintPlayer(1) = 1 AndAlso paintPlayer(2) = 71 AndAlso paintSpecial(4) = 1 Then
                    rtxtEvent.Text &= "He is not interested in your treasure at all!" & vbCrLf
                End If

                ' At rooms 83 and 71 the troll replies above take the place of the generic reply.
                ' Money never leaves the inventory.
                If paintPlayer(2) = 83 OrElse paintPlayer(2) = 71 Then Exit Select
                rtxtEvent.Text &= "Nothing happened..." & vbCrLf


            Case 9 'Flute
                rtxtEvent.Text &= "[PLAY THE FLUTE]" & vbCrLf
                rtxtEvent.Text &= "A soothing melodies tune fills the place." & vbCrLf

                If paintPlayer(1) = 1 AndAlso paintPlayer(2) = 83 AndAlso paintSpecial(4) = 0 Then
                    rtxtEvent.Text &= "The troll does not show any response to the melody at all..." & vbCrLf
                End If

                objsound = New SoundPlayer(".\MIDI\flute.mid")
                objsound.PlaySound()

                'Play flute at (1,33) will be send the snake sleep
                If paintPlayer(1) = 1 AndAlso paintPlayer(2) = 33 AndAlso paintSpecial(1) = 0 Then
                    ' paintSpecial(1) is 0 while the snake is awake, 1 when sleepy and 2 once
                    ' driven off. Only the step from 0 to 1 scores, so playing again here does
                    ' nothing more.
                    rtxtEvent.Text &= "The snake appears to be getting sleepy..." & vbCrLf
                    paintSpecial(1) = 1
                    paintPlayer(3) += 50
                    paintPlayer(4) += 1
                End If

            Case 18 'Little Bird
                rtxtEvent.Text &= "[RELEASE THE LITTLE BIRD]" & vbCrLf
                rtxtEvent.Text &= "The little bird is released from your hand." & vbCrLf
                blnRemoveItem = True

                'GAMEOVER
                'User release the little bird at (1,33) when the snake is awake
                If paintPlayer(1) = 1 AndAlso paintPlayer(2) = 33 AndAlso paintSpecial(1) = 0 Then
                    'Snake is stil awake --> GONE
                    pstrGameover = "The little bird attacks the green snake in an astounding flurry"
                    pstrGameover &= " but get eatern alive by a very alert snake!" & vbCrLf
                    pstrGameover &= "The aroused snake also attack you!"
                    pstrGameover &= "Your struggle against the snake bear no fruits and being gradually eaten alive..."
                    pblnGameOver = True
                End If

                'Use the little bird at (1,33) to disturb the sleeping snake
                'The sleeping snake escape
                If paintPlayer(1) = 1 AndAlso paintPlayer(2) = 33 AndAlso paintSpecial(1) = 1 Then
                    rtxtEvent.Text &= "[RELEASE THE LITTLE BIRD]" & vbCrLf
                    rtxtEvent.Text &= "The little bird attacks the sleepy green snake, and in an astounding flurry drives the snake away..." & vbCrLf
                    ' Moving to 2 makes this one-time and keeps the game-over check above from
                    ' matching later.
                    paintSpecial(1) = 2
                    paintPlayer(3) += 50
                    paintPlayer(4) += 1
                    paintRoomOption(1, 33, 1) = 3
                End If

                ' On game over the bird still leaves the inventory but is not put in the room.
                ' Otherwise it goes into the current room and can be picked up again.
                If pblnGameOver Then Exit Select
                ADDITEM(18) 'Add the little bird back to the room

            Case 23 ' Golden Eggs
                rtxtEvent.Text &= "[USE THE GOLDEN EGGS]" & vbCrLf
                'Present the eggs to the troll for money...
                If paintPlayer(1) = 1 AndAlso paintPlayer(2) = 83 AndAlso paintSpecial(4) = 0 Then
                    rtxtEvent.Text &= "You wave a nest of golden eggs to capture the troll's attention."
                    rtxtEvent.Text &= "He is very interested on your golden eggs."
                    rtxtEvent.Text &= "You throw the nest of golden eggs and he catches your treasure and scurries out of sight."
                    paintPlayer(3) += 50
                    paintPlayer(4) += 1
                    ' Setting 1 stops the trade from repeating, and the eggs leave the inventory.
                    paintSpecial(4) = 1
                    blnRemoveItem = True
                End If

                'Trying to with golden eggs at (1,71)
                If paintPlayer(1) = 1 AndAlso paintPlayer(2) = 71 AndAlso paintSpecial(4) = 1 Then
                    rtxtEvent.Text &= "You wave a nest of golden eggs to capture the troll's attention."
                    rtxtEvent.Text &= "He is not interested on your golden eggs anymore."
                    rtxtEvent.Text &= "There is no point throwing the egg at him again." & vbCrLf
                End If

                If paintPlayer(2) = 83 OrElse paintPlayer(2) = 71 Then Exit Select
                rtxtEvent.Text &= "Nothing happened..." & vbCrLf

            Case 26 'Black Rod [Quest item] - Can blast the mirror to win game
                If paintPlayer(1) = 1 AndAlso paintPlayer(2) = 144 Then 'Use Black Rod on the mirror
                    rtxtEvent.Text &= "[IGNITE THE ROD AND BLAST THE MIRROR]" & vbCrLf
                    pstrGameover = "There is a loud explosion and a 20-foot hole appears in the far wall..." & vbCrLf
                    pblnGameOver = True
                    ' Both flags are set, so the game ends and is marked complete.
                    pblnComplete = True
                    paintPlayer(3) += 50
                    paintPlayer(4) += 1
                    objsound = New SoundPlayer(".\WAV-GENERAL\break.wav")
                    objsound.PlaySound()

                Else 'Nothing happened to any other items/places
                    rtxtEvent.Text &= "[USE BLACK ROD]" & vbCrLf
                    rtxtEvent.Text &= "Nothing happened..." & vbCrLf
                End If

            Case 28 'Oil
                'USE - Remove the rusty door from (1,110) by using the oil from the bottle
                If paintPlayer(1) = 1 AndAlso paintPlayer(2) = 110 Then
                    rtxtEvent.Text &= "[POUR OIL FROM BOTTLE]" & vbCrLf
                    rtxtEvent.Text &= "You pour the oil from the bottle on the rusty door."

                    ' If the door value is no longer 9, the branch stops without scoring and the
                    ' bottle keeps its oil.
                    If paintNorth(1, 110) <> 9 Then Exit Select
                    paintNorth(1, 110) = 66
                    paintPlayer(3) += 50
                    paintPlayer(4) += 1
                    ' The bottle becomes item 5, the same code the watered bottle turns into.
                    paintPlayer(vintResponse + 19) = 5

                Else 'Show the action of pouring oil is no use to suit all other cases
                    rtxtEvent.Text &= "[POUR OIL FROM THE BOTTLE]" & vbCrLf
                    rtxtEvent.Text &= "You emptied the oil from the bottle." & vbCrLf
                    rtxtEvent.Text &= "It seems that there is no particular use of oil in this place." & vbCrLf
                    paintPlayer(vintResponse + 19) = 5
                End If

            Case 29 'Bear
                If paintPlayer(vintResponse + 19) = 29 AndAlso paintPlayer(2) = 71 AndAlso paintSpecial(4) = 1 Then
                    rtxtEvent.Text &= "[FREE BEAR]" & vbCrLf
                    rtxtEvent.Text &= "The bear lumbers towards the troll, who lets out a startled shriek and scurries away." & vbCrLf
                    objsound = New SoundPlayer(".\WAV-GENERAL\bear.wav")
                    objsound.PlaySound()
                    paintSpecial(4) = 2
                    paintPlayer(3) += 50
                    paintPlayer(4) += 1
                    blnRemoveItem = True
                    ' The bear goes back into the room on both branches, and blnRemoveItem takes
                    ' it out of the inventory.
                    ADDITEM(29)
                Else
                    rtxtEvent.Text &= "[FREE BEAR]" & vbCrLf
                    rtxtEvent.Text &= "It seems that the bear is of no particular use here." & vbCrLf
                    blnRemoveItem = True
                    ADDITEM(29)
                End If
            Case 32 'Silver Rod
                'Use Silver Rod to "build" a crystal bridge over a fissure at (1,32)
                If paintPlayer(1) = 1 AndAlso paintPlayer(2) = 32 AndAlso paintWest(1, 32) = 4 Then
                    ' The check for paintWest(1, 32) = 4 makes the bridge a one-time change to 55.
                    rtxtEvent.Text &= "[WAVE THE ROD]" & vbCrLf
                    rtxtEvent.Text &= "You saw a transparent crystal bridge spans the fissure!" & vbCrLf
                    paintWest(1, 32) = 55
                    paintPlayer(3) += 50
                    paintPlayer(4) += 1
                ElseIf paintPlayer(2) <> 83 AndAlso paintPlayer(2) <> 71 Then 'Using Silver Rod in other places
                    rtxtEvent.Text &= "[WAVE THE ROD]" & vbCrLf
                    rtxtEvent.Text &= "Nothing happened. You are merely creating some wind..." & vbCrLf
                End If

                'PROGRAMMING TRAP (PART 2)
                'Using Silver Rod on the Troll
                If paintPlayer(1) = 1 AndAlso paintPlayer(2) = 83 AndAlso paintSpecial(4) = 0 Then
                    rtxtEvent.Text &= "'I am not interested in anything made of silver!' says Troll" & vbCrLf
                End If

                'Using Silver Rod on the Troll while getting the golden eggs from the Troll
                If paintPlayer(1) = 1 AndAlso paintPlayer(2) = 71 AndAlso paintSpecial(4) = 1 Then
                    rtxtEvent.Text &= "He is not interested in your treasure at all!" & vbCrLf
                End If

            Case 34 'Whitetip Knife
                ' Any paintSpecial(8) below 7 lets the knife kill the dwarf, and 7 then blocks it.
                ' The knife leaves the inventory; only paintPlayer(4) changes here, not
                ' paintPlayer(3).
                If paintPlayer(2) = 21 AndAlso paintSpecial(8) < 7 Then
                    rtxtEvent.Text &= "You throw the knife at the dwarf and killed him!"
                    rtxtEvent.Text &= "The dwarf dissappeared into a puff of smoke..." & vbCrLf
                    paintSpecial(8) = 7
                    paintPlayer(4) += 1
                    objsound = New SoundPlayer(".\WAV-GENERAL\Dying.wav")
                    objsound.PlaySound()
                    blnRemoveItem = True
                Else
                    rtxtEvent.Text &= "The knife is of no use here." & vbCrLf
                End If
            Case Else
        End Select

        'Remove the used item from the inventory
        If blnRemoveItem Then
            paintPlayer(vintResponse + 19) = 0
            ' Slot n is stored at paintPlayer(n + 19); the loop stops at 10 because slot 11 has no
            ' later slot to copy from.
            For vintRow = vintResponse To 10
                paintPlayer(vintRow + 19) = paintPlayer(vintRow + 20)
            Next
            paintPlayer(30) = 0
        End If

        Call UPDATEDISPLAY()
    End Sub

    ''' <summary>
    ''' Only room item slots 1 to 7 are searched. The room is read from paintPlayer(1) and
    ''' paintPlayer(2) at call time.
    ''' </summary>
    Public Sub ADDITEM(ByVal vintItem As Integer)
        Dim vintLoop, vintEmptySlot As Integer
        vintEmptySlot = 0

        ' vintItem = the item is to be added to the user's current room
        ' Looking for a empty slot of room item
        For vintLoop = 1 To 7
            If paintRoomItem(paintPlayer(1), paintPlayer(2), vintLoop) = 0 Then
                'Found the empty slot
                vintEmptySlot = vintLoop
                Exit For
            End If
        Next

        paintRoomItem(paintPlayer(1), paintPlayer(2), vintEmptySlot) = vintItem
    End Sub

    ''' <summary>
    ''' Shows a modal list for pick (1), drop (2) or use (3); any other vintType shows nothing.
    ''' Entry 0 is always cancel and entry n is slot n. Each list stops at the first empty slot, so
    ''' slots must stay packed.
    ''' </summary>
    Public Sub GETRESPONSE(ByVal vintType As Integer)
        Dim vintLoop As Integer
        Dim objInput As frmInput

        Select Case vintType
            Case 1
                objInput = New frmInput
                objInput.lblAction.Text = "PICK UP AN ITEM . . ."
                objInput.lblLstdesc.Text = "ITEMS IN THIS PLACE ..."
                objInput.lstItem.Items.Add("0 - Don't pick up any item (Cancel)")

                For vintLoop = 1 To 30
                    If paintRoomItem(paintPlayer(1), paintPlayer(2), vintLoop) = 0 Then Exit For
                    objInput.lstItem.Items.Add(vintLoop & " - " & pastrItem(paintRoomItem(paintPlayer(1), paintPlayer(2), vintLoop)))
                Next vintLoop

                ' ShowDialog blocks until the dialog closes, so callers read the choice right
                ' after this returns.
                objInput.ShowDialog()
                objInput.Dispose()

            Case 2
                objInput = New frmInput
                objInput.lblAction.Text = "DROP AN ITEM . . ."
                objInput.lblLstdesc.Text = "CURRENT INVENTORY ..."
                objInput.lstItem.Items.Add("0 - Don't drop up any item (Cancel)")

                For vintLoop = 1 To 11
                    If paintPlayer(vintLoop + 19) = 0 Then Exit For
                    objInput.lstItem.Items.Add(vintLoop & " - " & pastrItem(paintPlayer(vintLoop + 19)))
                Next vintLoop
                objInput.ShowDialog()
                objInput.Dispose()

            Case 3
                objInput = New frmInput
                objInput.lblAction.Text = "USE AN ITEM . . ."
                objInput.lblLstdesc.Text = "CURRENT INVENTORY ..."
                objInput.lstItem.Items.Add("0 - Don't use any item (Cancel)")

                For vintLoop = 1 To 11
                    If paintPlayer(vintLoop + 19) = 0 Then Exit For
                    objInput.lstItem.Items.Add(vintLoop & " - " & pastrItem(paintPlayer(vintLoop + 19)))
                Next vintLoop
                objInput.ShowDialog()
                objInput.Dispose()
        End Select
    End Sub

    Private Sub btnLoadGame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadGame.Click
        Dim vintAnswer As Integer
        Dim vform As frmStatus

        ' No is the default button so that pressing Enter by accident does not replace the current
        ' game.
        vintAnswer = MessageBox.Show("Loading Data from existing file?", "Loading previous saved game data", _
                        MessageBoxButtons.YesNo, MessageBoxIcon.Warning, _
                        MessageBoxDefaultButton.Button2)

        ' Ask the user if he want to load the existing data
        If vintAnswer <> vbYes Then
            Exit Sub
        End If

        'Load the existing saved data
        LOADGAMEDIALOG()

        'Loading Basic data
        vform = New frmStatus
        vform.Show("Setting up standard data")
        ' INITIALDATA runs before both NEWGAME and LOADGAME, so the standard data is in place
        ' first. pstrFilename is tested after LOADGAMEDIALOG, and when no name is set a new game
        ' starts instead of a load.
        INITIALDATA()
        vform.Close()

        'If the file is new, the game auto start a new game
        If pstrFilename = "" Then
            'New data
            vform = New frmStatus
            vform.Show("Loading New Game Data")
            NEWGAME()
            vform.Close()

        Else 'Else the saved data load successfully
            LOADGAME()
        End If

        ' Movement, item and save controls are enabled only here, after game data exists.
        btnNorth.Enabled = True
        btnSouth.Enabled = True
        btnEast.Enabled = True
        btnWest.Enabled = True
        btnSay.Enabled = True
        btnPick.Enabled = True
        btnDrop.Enabled = True
        btnUseItem.Enabled = True
        lstExamine.Enabled = True
        LstInventory.Enabled = True
        btnSaveGame.Enabled = True

        'Allow the user to use the number option
        btnOpt1.Enabled = True
        btnOpt2.Enabled = True
        btnOpt3.Enabled = True
        btnOpt4.Enabled = True
        btnOpt5.Enabled = True

        Label17.Focus()
    End Sub
End Class
