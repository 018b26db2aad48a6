Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '############################################## SUB: Game Play Interaction ####################################
#Region "   Begin: Game Play Interaction "
    ''' <summary>
    ''' Special exits below apply only when x = 1. At other x values, the same y values take the
    ''' ordinary one-step move.
    ''' </summary>
    Public Sub WEST()
        'Check valid exit or invalid exit
        rtxtEvent.Text += "[GO WEST]" + vbCrLf
        'If paintwest(x,y) in 0 to 49 then its invalid exit example all empty ways and objects.
        Select Case paintWest(paintPlayer(1), paintPlayer(2))
            'Cases 0 to 49 are all uninterracted commands that is an invalid exits
            Case 0 To 49
                ' Room (1,4) is the only one where an invalid west exit ends the game instead of
                ' giving the "can't go there" message.
                If paintPlayer(1) = 1 And paintPlayer(2) = 4 Then
                    pblnGameOver = True
                    pstrGameover = "Going through the fissure amongst the thick mist, " _
                                + "you slip and fell to your death!" + vbCrLf

                    UPDATEDISPLAY()
                    Exit Sub
                Else
                    rtxtEvent.Text += "You can't go there." + vbCrLf
                    Exit Select
                End If

                'If paintwest(x,y) in 50 to 100 then its valid exit example all empty ways and objects.
            Case 50 To 100
                'Check the special cases
                'Known those special doors or rooms
                Select Case paintPlayer(1)
                    'X=1
                    Case 1
                        ' Each special y jumps to a fixed room instead of y - 1. For example, y =
                        ' 17 leads to 91 and y = 89 leads to 35.
                        Select Case paintPlayer(2)

                            Case 17	'Y=17

                                'Need invoke sound effect
                                paintPlayer(2) = 91
                                pblnNewRoom = True
                                rtxtEvent.Text += pstrPlayername + " goes West..." + vbCrLf
                                mintEventLine += 1
                                Dim lSoundPlayer1 As New SoundPlayer(".\WAV-GENERAL\Walk.wav")

                                lSoundPlayer1.PlaySound()
                                UPDATEDISPLAY()
                                Exit Sub

                            Case 33	'Y=33 the room with snake
                                ' When paintSpecial(1) is anything other than 0 or 1, this case
                                ' falls out of the Select and the player takes the ordinary move
                                ' to y = 32.
                                If paintSpecial(1) = 0 Or paintSpecial(1) = 1 Then
                                    rtxtEvent.Text += "The snake blocked your attempt to go West." _
                                                    + " You can't get by the snake." + vbCrLf
                                    ' Moves the caret to the end of the log and focuses the box,
                                    ' then hands focus to Label17 so the text box does not keep
                                    ' it. This exit skips UPDATEDISPLAY.
                                    rtxtEvent.SelectionStart = Len(rtxtEvent.Text)
                                    rtxtEvent.Focus()
                                    Label17.Focus()
                                    Exit Sub

                                End If
                            Case 80	'Y=80	'Too narrow
                                ' Inventory is packed from slot 20, so an empty slot 20 means the
                                ' whole pack is empty.
                                If paintPlayer(20) <> 0 Then    'Check player inventory
                                    'Something is carried, so the player cannot pass
                                    rtxtEvent.Text += "It is too narrow, you need to drop all inventory to continue West." + vbCrLf
                                    rtxtEvent.SelectionStart = Len(rtxtEvent.Text)
                                    rtxtEvent.Focus()
                                    Label17.Focus()
                                    Exit Sub
                                Else
                                    paintPlayer(2) = 48
                                    pblnNewRoom = True
                                    rtxtEvent.Text += pstrPlayername + " goes West..." + vbCrLf
                                    mintEventLine += 1
                                    Dim lSoundPlayer2 As New SoundPlayer(".\WAV-GENERAL\Walk.wav")

                                    lSoundPlayer2.PlaySound()
                                    UPDATEDISPLAY()
                                    Exit Sub

                                End If
                            Case 89	'Y=89
                                paintPlayer(2) = 35
                                pblnNewRoom = True
                                rtxtEvent.Text += pstrPlayername + " goes West..." + vbCrLf
                                mintEventLine += 1
                                Dim lSoundPlayer2 As New SoundPlayer(".\WAV-GENERAL\Walk.wav")

                                lSoundPlayer2.PlaySound()
                                UPDATEDISPLAY()
                                Exit Sub

                            Case 112	'Y=112
                                paintPlayer(2) = 127
                                pblnNewRoom = True
                                rtxtEvent.Text += pstrPlayername + " goes West..." + vbCrLf
                                mintEventLine += 1
                                Dim lSoundPlayer2 As New SoundPlayer(".\WAV-GENERAL\Walk.wav")

                                lSoundPlayer2.PlaySound()
                                UPDATEDISPLAY()
                                Exit Sub

                        End Select
                End Select
                ' Ordinary west step, e.g. y = 40 becomes 39.
                paintPlayer(2) -= 1
                pblnNewRoom = True
                rtxtEvent.Text += pstrPlayername + " goes West..." + vbCrLf
                mintEventLine += 1
                Dim lSoundPlayer3 As New SoundPlayer(".\WAV-GENERAL\Walk.wav")

                lSoundPlayer3.PlaySound()

        End Select
        ' Also reached for invalid exits and for paintWest values outside 0 to 100, so the display
        ' refreshes even when the player stays put.
        UPDATEDISPLAY()
    End Sub

    '############################################## Sub: Pick Up Command   ########################################
    Private Sub btnPick_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPick.Click
        Dim lSoundPlayer As SoundPlayer
        Dim lintItemLoop As Integer
        Dim lintItemToCheck As Integer
        Dim lintRoomItemCounts As Integer
        Dim lintPlayerInventory As Integer
        Dim lblnBirdDisturbed As Boolean
        Dim lintInventoryLoop As Integer

        ' The move is counted even if the pick-up is refused below.
        pintMove += 1
        ' 1 = items in the room's inventory
        ' 20 = player's inventory

        'First to check there is any item in the room for picking up?
        '#####################  Nothing Can Be Pick Up ##################################
        If paintRoomItem(paintPlayer(1), paintPlayer(2), 1) = 0 Then
            rtxtEvent.Text += "There is nothing in this room that can be picked up!!" + vbCrLf
            mintEventLine += 2
            UPDATEDISPLAY()
            Exit Sub
        End If

        '#####################  Player's invatory is full, can't pick up more  #########
        If paintPlayer(30) <> 0 Then
            ' The last one is not zero , that mean the all invatory is fully occupied
            rtxtEvent.Text += "You are holding too many items!" + vbCrLf
            rtxtEvent.Text += "You are unable to pick up any more item..." + vbCrLf
            mintEventLine += 2
            UPDATEDISPLAY()
            Exit Sub
        End If

        GETRESPONSE(1) 'REQUEST ACTION
        lintItemLoop = CInt(pstrResponse)

        '###############################    player's response is invalid     #########
        If lintItemLoop > 30 Or lintItemLoop < 0 Then
            ' Out-of-range input becomes 0 and is handled as "pick up nothing".
            lintItemLoop = 0
        End If

        '################################   player decided pick up nothing    #########
        If lintItemLoop = 0 Or paintRoomItem(paintPlayer(1), paintPlayer(2), lintItemLoop) = 0 Then
            ' if player input zero, do nothing
            rtxtEvent.Text += "You decided not to pick up anything at the moment." + vbCrLf
            mintEventLine += 1
            UPDATEDISPLAY()
            Exit Sub
        End If

        'if true then player decided to pick an item....

        'Bring a focus to the eventText
        rtxtEvent.SelectionStart = Len(rtxtEvent.Text)

        ' The item number is read before it is cleared from the room. This variable is reused
        ' later as the compaction loop index.
        lintItemToCheck = paintRoomItem(paintPlayer(1), paintPlayer(2), lintItemLoop)
        '  ' Check special cases of the item to pick up
        Select Case lintItemToCheck

            '#############################   Bird in the cave picking up ############
            Case 18 'Item "Bird"
                lblnBirdDisturbed = False 'Set when an item held disturbs the bird
                'loop a Player inventory to check for an item that disturbs the bird
                For lintInventoryLoop = 20 To 30
                    ' Holding any of items 32, 17 or 19 blocks catching item 18. The loop does not
                    ' exit early; it only records that a match was found.
                    If paintPlayer(lintInventoryLoop) = 32 Or _
                       paintPlayer(lintInventoryLoop) = 17 Or _
                       paintPlayer(lintInventoryLoop) = 19 Then
                        lblnBirdDisturbed = True    'if yes then turn the lblnBirdDisturbed = true
                    End If
                Next

                If lblnBirdDisturbed = True Then    'lblnBirdDisturbed is true that means an item held disturbs the bird so no pick up
                    rtxtEvent.Text += "The bird was unafraid when you entered, but as you approach," + _
                                    "it becomes disturbed and you cannot catch it." + _
                                    "The bird seems to be disturbed by one of the item you are holding..." + vbCrLf
                    mintEventLine += 3
                    UPDATEDISPLAY()
                    ' A refused catch exits before compaction, so the room list stays unchanged.
                    Exit Sub

                Else    'Nothing held disturbs the bird, so player is allowed to pick up a bird
                    rtxtEvent.Text += "You pick up " + pastrItem(paintRoomItem(paintPlayer(1), paintPlayer(2), lintItemLoop)) + vbCrLf
                    ' Update palyer's inventory
                    lintPlayerInventory = 20    ' the first inventory box of player is found to put in
                    ' Always stops by slot 30 at the latest, since slot 30 was checked empty
                    ' above.
                    While paintPlayer(lintPlayerInventory) <> 0
                        lintPlayerInventory += 1
                        'loop until that inventory box is empty
                    End While   'lintPlayerInventory = the empty box for putting items
                    paintPlayer(lintPlayerInventory) = paintRoomItem(paintPlayer(1), paintPlayer(2), lintItemLoop)
                    'Remove that item from the room
                    paintRoomItem(paintPlayer(1), paintPlayer(2), lintItemLoop) = 0


                End If

            ' Picking up item 29 sets paintSpecial(5) to 3 before the normal pick-up.
            Case 29 'Item 29
                'special case, set the special state 5 to three
                paintSpecial(5) = 3

                rtxtEvent.Text += "You pick up " + pastrItem(paintRoomItem(paintPlayer(1), paintPlayer(2), lintItemLoop)) + "." + vbCrLf
                ' Update palyer's inventory
                lintPlayerInventory = 20    ' the first inventory box of player is found to put in
                While paintPlayer(lintPlayerInventory) <> 0
                    lintPlayerInventory += 1
                    'loop until that inventory box is empty
                End While   'lintPlayerInventory = the empty box for putting items
                paintPlayer(lintPlayerInventory) = paintRoomItem(paintPlayer(1), paintPlayer(2), lintItemLoop)
                'Remove that item from the room
                paintRoomItem(paintPlayer(1), paintPlayer(2), lintItemLoop) = 0

                ' No special cases of the item to pick up
            Case Else
                rtxtEvent.Text += "You pick up " + pastrItem(paintRoomItem(paintPlayer(1), paintPlayer(2), lintItemLoop)) + "." + vbCrLf
                ' Update palyer's inventory
                lintPlayerInventory = 20    ' the first inventory box of player is found to put in
                While paintPlayer(lintPlayerInventory) <> 0
                    lintPlayerInventory += 1
                    'loop until that inventory box is empty
                End While   'lintPlayerInventory = the empty box for putting items
                paintPlayer(lintPlayerInventory) = paintRoomItem(paintPlayer(1), paintPlayer(2), lintItemLoop)
                'Remove that item from the room
                paintRoomItem(paintPlayer(1), paintPlayer(2), lintItemLoop) = 0

        End Select

        'To determine more items are taken by players and condense all items to the front
        Select Case paintPlayer(2)   '  2 = y

            ' Room y = 15 holds 30 items and every other room holds 5. btnDrop_Click uses the same
            ' rule, so both must change together.
            Case 15
                lintRoomItemCounts = 30
            Case Else
                lintRoomItemCounts = 5
        End Select

        'If an item is taken place then need move up to the righmost empty item
        'all items are pushed one item left
        If lintItemLoop < lintRoomItemCounts Then
            ' Closes the gap left by the taken item. For example, room [A,B,C,0,0] with slot 2
            ' taken becomes [A,C,0,0,0] once the last slot is cleared.
            For lintItemToCheck = lintItemLoop To lintRoomItemCounts - 1
                'All items will be pushed one item left
                paintRoomItem(paintPlayer(1), paintPlayer(2), lintItemToCheck) = paintRoomItem(paintPlayer(1), paintPlayer(2), lintItemToCheck + 1)
            Next
        End If

        'The end item is cleared , because one item is taken
        paintRoomItem(paintPlayer(1), paintPlayer(2), lintRoomItemCounts) = 0

        lSoundPlayer = New SoundPlayer(".\WAV-GENERAL\Pick.wav") 'Do not change directory unless move the files
        lSoundPlayer.PlaySound()
        UPDATEDISPLAY()
    End Sub

    '########################## SUB: Drop Item to the Room   ######################################
    Private Sub btnDrop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDrop.Click
        Dim lintCounter As Integer
        Dim lintCounterFreeLoop As Integer
        Dim lintCounterFreeInventory As Integer
        Dim lintResponse As Integer
        Dim lintRoomCapacity As Integer
        Dim lSoundPlayer As SoundPlayer

        ' The move is counted even if nothing ends up dropped.
        pintMove += 1
        lintCounterFreeLoop = 1
        lintCounterFreeInventory = 1

        ' Check player's invatory is empty
        If paintPlayer(20) = 0 Then
            rtxtEvent.Text += pstrPlayername + " has nothing to drop!" + vbCrLf
            mintEventLine += 1
            UPDATEDISPLAY()
            Exit Sub
        End If

        ' Check room item is full
        Select Case paintPlayer(2)  '2 = y

            Case 15 'Y=15
                lintRoomCapacity = 30 'Item Inventory counts
            Case Else
                lintRoomCapacity = 5
        End Select

        ' Room items are kept packed from slot 1, so a filled last slot means the room is full.
        If paintRoomItem(paintPlayer(1), paintPlayer(2), lintRoomCapacity) <> 0 Then
            rtxtEvent.Text += "This place is unable to occupy any more items..." + vbCrLf
            rtxtEvent.Text += "Please try other places..." + vbCrLf
            mintEventLine += 2
            UPDATEDISPLAY()
            Exit Sub
        End If

        GETRESPONSE(2) 'REQUEST ACTION

        rtxtEvent.Text += "[DROP]" + vbCrLf

        'Drop items SUB , INV number 0 to 11
        lintResponse = CInt(pstrResponse)

        'Bring a focus to the eventText
        rtxtEvent.SelectionStart = Len(rtxtEvent.Text)

        ' Out-of-range input becomes 0 and is handled as "drop nothing".
        If lintResponse > 11 Or lintResponse < 0 Then
            lintResponse = 0
        End If

        'Player decided not to drop or empty inventory in that slot
        If lintResponse = 0 Or paintPlayer(lintResponse + 19) = 0 Then
            rtxtEvent.Text += pstrPlayername + " decided not to drop any items." + vbCrLf
            mintEventLine += 1
            UPDATEDISPLAY()
            Exit Sub
        End If

        ' The message and the item 29 check both read the slot, so they must run before the slot
        ' is cleared below.
        rtxtEvent.Text += pstrPlayername + " dropped " + pastrItem(paintPlayer(lintResponse + 19)) + "." + vbCrLf
        mintEventLine += 1

        ' check if the player drop the bear at the advantage point , scare the troll away
        If paintPlayer(lintResponse + 19) = 29 Then
            ' Only y = 71 is checked; x is not. The reward is given only while paintSpecial(4) is
            ' 1, and setting it to 2 prevents a second award.
            If paintPlayer(2) = 71 Then
                If paintSpecial(4) = 1 Then
                    rtxtEvent.Text += "The bear lumbers towards the troll, " _
                                + "who lets out a startled shriek and scurries away." + vbCrLf

                    paintSpecial(4) = 2
                    paintPlayer(3) += 50    'Give a future award 50 points
                    paintPlayer(4) += 1
                End If
            End If
        End If

        lintCounterFreeLoop = 1
        ' Find the first free space among the room items
        For lintCounter = 1 To lintRoomCapacity
            If paintRoomItem(paintPlayer(1), paintPlayer(2), lintCounter) = 0 Then
                lintCounterFreeLoop = lintCounter
                Exit For
            End If
        Next


        ' Drop the Once item to the room
        paintRoomItem(paintPlayer(1), paintPlayer(2), lintCounterFreeLoop) = paintPlayer(lintResponse + 19)
        'Set the player item to zero meaning no item in that slot
        paintPlayer(lintResponse + 19) = 0

        ' All items are pushed one item left
        For lintCounterFreeInventory = lintResponse To 10
            ' Closes the gap in the pack. For example, dropping slot 22 copies 23 into 22, and so
            ' on up to 30 into 29. Slot 30 is then cleared below.
            paintPlayer(lintCounterFreeInventory + 19) = paintPlayer(lintCounterFreeInventory + 20)
        Next

        ' Clear the last inventory of an item.
        ' Because  one item is dropped, so all inventories are pushed up one item
        ' , no leave last inventory to display an uwanted item
        paintPlayer(30) = 0

        UPDATEDISPLAY()
        lSoundPlayer = New SoundPlayer(".\WAV-GENERAL\Drop.WAV") 'Do not change directory unless move the files
        lSoundPlayer.PlaySound()
    End Sub
#End Region

End Class
