' Redraws the adventure screen from shared game-state arrays. UPDATEDISPLAY reads the player's
' position from paintPlayer(1) and paintPlayer(2) and fills the inventory, description, exit,
' option, score and completion controls. It then calls DESCAMEND, which may blank the room as dark
' and appends creature and event lines to rtxDesc2, and DISPLAYITEM, which appends the room's item
' list. TEXTHIGHLIGHT, using FindMyText, HIGHLIGHT and ChangeBold, then colours known sentences.
' Highlighting must run after the text is final, because rewriting rtxDesc2.Text discards earlier
' colouring, and DISPLAYITEM and TEXTHIGHLIGHT share pintcount and pstrItem to decide whether the
' item header is styled.
Partial Public Class frmMain
  Inherits System.Windows.Forms.Form

  '////////////////////////////////////////////////////////////////////////
  Public Sub UPDATEDISPLAY()

    Dim intNo As Integer
    Dim intItem As Integer
    Dim strItem As String

    ' paintPlayer(1) and paintPlayer(2) are the two coordinates that index every room table below.
    ' Elsewhere paintPlayer(3) is the score, paintPlayer(4) feeds the completion rate and slots 20
    ' to 30 hold inventory item numbers.
    lblRoomId.Text = "(" & paintPlayer(1) & "," & paintPlayer(2) & ")"

    LstInventory.Items.Clear()
    ' Inventory slots are packed from slot 20 upward, and the first zero ends the list, so an item
    ' stored after an empty slot would not be shown.
    For intItem = 20 To 30
      If paintPlayer(intItem) = 0 Then
        Exit For
      End If

      ' Arithmetic binds before &, so slot 20 holding item 3 shows as "1-" followed by
      ' pastrItem(3). Slot 21 is numbered 2, and so on.
      strItem = intItem - 19 & "-" & pastrItem(paintPlayer(intItem))
      LstInventory.Items.Add(strItem)
    Next

    lblName.Text = pstrPlayername
    ' The heading and the long text come from two separate index tables that both point into the
    ' same pastrRoomDesc string array.
    lblDesc.Text = pastrRoomDesc(paintRoomDesc(paintPlayer(1), paintPlayer(2)))

    rtxDesc2.Text = pastrRoomDesc(paintRoomDesc2(paintPlayer(1), paintPlayer(2)))

    '*** PRINT NEW DIRECTIONS
    lblNorth.Text = pastrDirection(paintNorth(paintPlayer(1), paintPlayer(2)))
    ' Each exit code both picks its caption from pastrDirection and, below, decides its colour.
    lblSouth.Text = pastrDirection(paintSouth(paintPlayer(1), paintPlayer(2)))
    lblEast.Text = pastrDirection(paintEast(paintPlayer(1), paintPlayer(2)))
    lblWest.Text = pastrDirection(paintWest(paintPlayer(1), paintPlayer(2)))

    'highlight room if save
    intNo = paintNorth(paintPlayer(1), paintPlayer(2))
    ' The test is inclusive at both ends, so code 50 or 100 turns green and 49 or 101 does not.
    ' The Else is needed because labels keep their colour from the previous room.
    If intNo >= 50 And intNo <= 100 Then
      lblNorth.BackColor = Color.LightGreen
    Else
      lblNorth.BackColor = Color.Transparent
    End If

    intNo = paintSouth(paintPlayer(1), paintPlayer(2))
    If intNo >= 50 And intNo <= 100 Then
      lblSouth.BackColor = Color.LightGreen
    Else
      lblSouth.BackColor = Color.Transparent
    End If

    intNo = paintEast(paintPlayer(1), paintPlayer(2))
    If intNo >= 50 And intNo <= 100 Then
      lblEast.BackColor = Color.LightGreen
    Else
      lblEast.BackColor = Color.Transparent
    End If

    intNo = paintWest(paintPlayer(1), paintPlayer(2))
    If intNo >= 50 And intNo <= 100 Then
      lblWest.BackColor = Color.LightGreen
    Else
      lblWest.BackColor = Color.Transparent
    End If

    ' DESCAMEND runs after the exits are drawn so that a dark room can overwrite them, and
    ' DISPLAYITEM runs after DESCAMEND so that the item list ends up below the room text.
    DESCAMEND()
    DISPLAYITEM()

    'if the new room = true then add event text to the event box
    If pblnNewRoom = True And mintEventLine >= 5000 Then
      ' Once mintEventLine reaches 5000, the log is wiped and restarted with this room's heading.
      ' Because this branch clears pblnNewRoom, the append branch below cannot also run on the
      ' same call.
      rtxtEvent.Text = ""
      rtxtEvent.Text = "* " & lblDesc.Text & " *" & vbCrLf
      mintEventLine += 1
      pblnNewRoom = False
    End If

    ' Below the limit, the heading is appended after a blank line, and each arrival adds one to
    ' mintEventLine.
    If pblnNewRoom = True And mintEventLine < 5000 Then
      rtxtEvent.Text &= vbCrLf
      rtxtEvent.Text &= "* " & lblDesc.Text & " *" & vbCrLf
      mintEventLine += 1
      pblnNewRoom = False
    End If

    ' The visited flag is indexed by paintPlayer(2) alone. The first time a room number is seen,
    ' it adds 10 points to the score.
    If pablnRoomVisit(paintPlayer(2)) = False Then
      pablnRoomVisit(paintPlayer(2)) = True
      paintPlayer(3) += 10
    End If

    ' The caret is moved to the end of the log so that the newest room heading is the part shown.
    rtxtEvent.SelectionStart = Len(rtxtEvent.Text)
    rtxtEvent.Focus()

    'SHOW OPTION AVAILABLE
    Dim intOpt As Integer
    ' Each of the five option slots follows the same rule. A zero code in paintRoomOption hides
    ' both the button and its label, and any other code indexes pastrOption for the caption and
    ' shows them green.
    For intOpt = 1 To 5

      Select Case intOpt
        Case 1
          'show option available (opt 1)
          lblOpt1.Text = pastrOption(paintRoomOption(paintPlayer(1), paintPlayer(2), intOpt))
          If paintRoomOption(paintPlayer(1), paintPlayer(2), intOpt) = 0 Then
            btnOpt1.Visible = False
            lblOpt1.Visible = False
          Else
            btnOpt1.Visible = True
            lblOpt1.Visible = True
            lblOpt1.BackColor = Color.LightGreen
          End If
        Case 2
          'show option available (opt 2)
          lblOpt2.Text = pastrOption(paintRoomOption(paintPlayer(1), paintPlayer(2), intOpt))
          If paintRoomOption(paintPlayer(1), paintPlayer(2), intOpt) = 0 Then
            btnOpt2.Visible = False
            lblOpt2.Visible = False
          Else
            btnOpt2.Visible = True
            lblOpt2.Visible = True
            lblOpt2.BackColor = Color.LightGreen
          End If
        Case 3
          'show option available (opt 3)
          lblOpt3.Text = pastrOption(paintRoomOption(paintPlayer(1), paintPlayer(2), intOpt))
          If paintRoomOption(paintPlayer(1), paintPlayer(2), intOpt) = 0 Then
            btnOpt3.Visible = False
            lblOpt3.Visible = False
          Else
            btnOpt3.Visible = True
            lblOpt3.Visible = True
            lblOpt3.BackColor = Color.LightGreen
          End If
        Case 4
          'show option available (opt 4)
          lblOpt4.Text = pastrOption(paintRoomOption(paintPlayer(1), paintPlayer(2), intOpt))
          If paintRoomOption(paintPlayer(1), paintPlayer(2), intOpt) = 0 Then
            btnOpt4.Visible = False
            lblOpt4.Visible = False
          Else
            btnOpt4.Visible = True
            lblOpt4.Visible = True
            lblOpt4.BackColor = Color.LightGreen
          End If
        Case 5
          'show option available (opt 5)
          lblOpt5.Text = pastrOption(paintRoomOption(paintPlayer(1), paintPlayer(2), intOpt))
          If paintRoomOption(paintPlayer(1), paintPlayer(2), intOpt) = 0 Then
            btnOpt5.Visible = False
            lblOpt5.Visible = False
          Else
            btnOpt5.Visible = True
            lblOpt5.Visible = True
            lblOpt5.BackColor = Color.LightGreen
          End If
      End Select
    Next

    UPDATEEXAMINEBOX()

    ' All five option buttons are disabled before GAMEOVER runs, so no further choices can be made
    ' after a death.
    If pblnGameOver Then
      btnOpt1.Enabled = False
      btnOpt2.Enabled = False
      btnOpt3.Enabled = False
      btnOpt4.Enabled = False
      btnOpt5.Enabled = False
      GAMEOVER()

    End If


    Dim intCompletion As Integer
    ' / yields a Double that is rounded when stored, with ties going to the even number. For
    ' example, 3 of 8 gives 37.5, which is stored as 38. pintCompletion must be nonzero, because
    ' the Infinity or NaN result cannot be converted to Integer.
    intCompletion = paintPlayer(4) / pintCompletion * 100
    'UPDATE THE COMPLETION RATE
    lblComplete.Text = intCompletion & "%"

    'UPDATE THE SCORE
    lblScore.Text = paintPlayer(3)

    ' This second pass runs with pintcount already reset to 0, so it styles only the room-event
    ' sentences and not the item header.
    TEXTHIGHLIGHT()

    'REFOCUS MAIN FORM
    Label17.Focus()
  End Sub

  '////////////////////////////////////////////////////////////////////////
  '      Procedure : DESCAMEND
  '
  Public Sub DESCAMEND()

    Dim intItem As Integer
    Dim intcount As Integer
    Dim sndSound As SoundPlayer
    Dim sndSound2 As SoundPlayer
    Dim sndSound3 As SoundPlayer
    Dim sndSound4 As SoundPlayer
    Dim sndSound5 As SoundPlayer

    ' The darkness check covers only map 1 and the listed rooms. Rooms 2, 13 to 15, 25 to 27, 38,
    ' 43, 48 and 50 are never dark.
    Select Case paintPlayer(1)
      Case 1
        Select Case paintPlayer(2)
          Case 1, 3 To 12, 16 To 24, 28 To 36, 37, 39 To 42, 44 To 47, 49, 51 To 143
            ' Item 3 acts as the light source. The flag is cleared on every call, then set if the
            ' item is carried in any of inventory slots 20 to 30.
            mblnLamp = False
            'check if player have lamp
            For intItem = 20 To 30
              If paintPlayer(intItem) = 3 Then
                mblnLamp = True
              End If
            Next

            'check if lamp is in the room
            For intcount = 1 To 5
              ' Only the first five item slots of the current room count when looking for a lamp
              ' lying on the floor.
              If paintRoomItem(1, paintPlayer(2), intcount) = 3 Then
                mblnLamp = True
              End If
            Next

            ' Without light, the heading, text and all four exits are overwritten and their green
            ' marks are removed. Room events below are still appended after the dark text, and
            ' DISPLAYITEM still lists the items.
            If Not mblnLamp Then
              lblDesc.Text = "Pitch Dark"
              rtxDesc2.Text = "It is pitch dark, if you go on you will probably fall in a pit."
              lblNorth.Text = "Pitch Dark"
              lblNorth.BackColor = Color.Transparent
              lblSouth.Text = "Pitch Dark"
              lblSouth.BackColor = Color.Transparent
              lblEast.Text = "Pitch Dark"
              lblEast.BackColor = Color.Transparent
              lblWest.Text = "Pitch Dark"
              lblWest.BackColor = Color.Transparent
            End If
        End Select
    End Select

    ' This second pass appends state-dependent lines and plays sounds. Sound paths are relative to
    ' the working directory, so the WAV-GENERAL folder must sit beside it.
    Select Case paintPlayer(1)
      Case 1
        Select Case paintPlayer(2)
          Case 9
            rtxDesc2.Text &= vbCrLf & "A hollow voice says 'Plugh'..."
            sndSound = New SoundPlayer(".\WAV-GENERAL\1.wav")
            sndSound.PlaySound()
          Case 21 'nasty dwarf
            ' paintSpecial(8) counts dwarf encounters. At 0 the dwarf drops item 34 and the count
            ' becomes 1. Each later call increments it up to 6, and at 6 the player dies, so the
            ' seventh call made while in room 21 is fatal. Case 7 adds nothing.
            Select Case paintSpecial(8)
              Case 0
                rtxDesc2.Text &= vbCrLf & "A nasty dwarf throws a knife at you but miss you! He runs away when seeing that the knife misses you..."
                ADDITEM(34)
                paintSpecial(8) = 1

              Case 1 To 5
                rtxDesc2.Text &= vbCrLf & "A nasty dwarf throws a knife at you but miss you! He seems to be very angry..."
                paintSpecial(8) += 1
              Case 6
                rtxDesc2.Text &= vbCrLf & "The nasty dwarf throws a knife and hit you! Game Over"
                pblnGameOver = True
                pstrGameover = "The nasty dwarf throws a knife and hit you! You are dead!"
              Case 7
            End Select
          Case 24

            ' paintSpecial(2) is the plant's growth stage from 0 to 2, and room 90 below reads the
            ' same stage.
            Select Case paintSpecial(2)
              Case 0
                rtxDesc2.Text &= vbCrLf & "A tiny little plant is murmuring 'water, water...'"
              Case 1
                rtxDesc2.Text &= vbCrLf & "A 12-foot beanstalk bellowing 'WATER, WATER!!...'"
              Case 2
                rtxDesc2.Text &= vbCrLf & "A gigantic beanstalk stretching up to the hole."
            End Select

          Case 26
            sndSound2 = New SoundPlayer(".\WAV-GENERAL\Water1.wav")
            sndSound2.PlaySound()
          ' paintSpecial(1) is the snake state: 0 aroused, 1 sleepy, 2 gone.
          Case 33
            'snake
            Select Case paintSpecial(1)
              Case 0
                rtxDesc2.Text &= vbCrLf & "You can see an aroused,huge,green snake barring the way in the Southern direction."
              Case 1
                rtxDesc2.Text &= vbCrLf & "You can see a huge,green sleepy snake barring the way in the Southern direction."
              Case 2
                rtxDesc2.Text &= vbCrLf & "The green snake is nowhere to be seen. You can see a small hole formally guarded by the green snake."
            End Select
          Case 38
            'sound of water dripping
            sndSound3 = New SoundPlayer(".\WAV-GENERAL\Water1.wav")
            sndSound3.PlaySound()
          Case 48
            'plover room
            rtxDesc2.Text &= vbCrLf & "A hollow voice says 'Plover'..."
            sndSound4 = New SoundPlayer(".\WAV-GENERAL\2.wav")
            sndSound4.PlaySound()
          ' paintSpecial(5) is the bear state. The chain sentence is omitted only at 2.
          Case 57
            'bear des
            Select Case paintSpecial(5)
              Case 0
                rtxDesc2.Text &= vbCrLf & "A ferocious cave bear eyeing you from the end of room."
                rtxDesc2.Text &= vbCrLf & "The bear is locked to the wall with a golden chain."
              Case 1
                rtxDesc2.Text &= vbCrLf & "A gentle cave bear eyeing you from the end of room."
                rtxDesc2.Text &= vbCrLf & "The bear is locked to the wall with a golden chain."
              Case 2
                rtxDesc2.Text &= vbCrLf & "A gentle cave bear eyeing you from the end of room."
            End Select
          ' paintSpecial(4) is the troll's position, read with opposite meaning in two rooms. At 1
          ' the troll shows in room 71, and at 0 it shows in room 83.
          Case 71
            'check if troll is at the bridge position
            If paintSpecial(4) = 1 Then
              rtxDesc2.Text &= vbCrLf & "A troll stands by the bridge."
            Else
              rtxDesc2.Text &= vbCrLf & "The troll is nowhere to be seen."
            End If

          Case 77
            ' Any nonzero value of paintSpecial(6) counts as the slain-dragon state.
            Select Case paintSpecial(6)
              Case 0
                rtxDesc2.Text &= vbCrLf & "A dragon is sprawled on a persian rug."
              Case Else
                rtxDesc2.Text &= vbCrLf & "The body of huge dragon is lying off one side."
            End Select

          Case 83
            'troll
            If paintSpecial(4) = 0 Then
              rtxDesc2.Text &= vbCrLf & "A troll stands by the bridge and demands treasure as toll."
            Else
              rtxDesc2.Text &= vbCrLf & "The troll is nowhere to be seen."
            End If
          Case 90
            'beanstalk grows
            If paintSpecial(2) = 2 Then
              rtxDesc2.Text &= vbCrLf & "There is a huge beanstalk poking out of the west pit up the hole."
            End If
          Case 112
            'earrie room
            rtxDesc2.Text &= vbCrLf & "A hollow voice says 'Xyzy'..."
            sndSound5 = New SoundPlayer(".\WAV-GENERAL\3.WAV")
            sndSound5.PlaySound()
        End Select
    End Select

    ' The bird (item 18) is looked for in room slots 1 to 6, in both lit and dark rooms.
    For intcount = 1 To 6
      If paintRoomItem(paintPlayer(1), paintPlayer(2), intcount) = 18 Then
        rtxDesc2.Text &= vbCrLf & "You can see a cheerful little bird is singing merrily." & vbCrLf
      End If
    Next

  End Sub

  Public Sub TEXTHIGHLIGHT()
    'highlight name of items in the room
    If pintcount <> 0 And pintcount <> 1 Then
      ' pintcount is 1 when the room is empty and 0 after DISPLAYITEM resets it, so the item
      ' header is styled only while DISPLAYITEM is calling this method.
      FindMyText(pstrItem, 1, 1000)
      HIGHLIGHT(2)
    End If

    'highlight
    Try
      ' Any exception raised while searching or styling is discarded, which can leave only part of
      ' the text coloured.
      Select Case paintPlayer(1)
        Case 1
          Select Case paintPlayer(2)
            Case 9
              ' Several rooms search for every variant of their sentence. Only the variant
              ' actually present is found, and a failed search leaves a zero-length selection, so
              ' HIGHLIGHT changes no visible text.
              FindMyText("A hollow voice says 'Plugh'...", 1, 1000)
              HIGHLIGHT(1)
            Case 21 'nasty dwarf
              FindMyText("A nasty dwarf throws a knife at you but miss you! He runs away when seeing that the knife misses you...", 1, 1000)
              HIGHLIGHT(1)
              FindMyText("A nasty dwarf throws a knife at you but miss you! He seems to be very angry...", 1, 1000)
              HIGHLIGHT(1)
            Case 24
              FindMyText("A tiny little plant is murmuring 'water, water...'", 1, 1000)
              HIGHLIGHT(1)
              FindMyText("A 12-foot beanstalk bellowing 'WATER, WATER!!...'", 1, 1000)
              HIGHLIGHT(1)
              FindMyText("A gigantic beanstalk stretching up to the hole.", 1, 1000)
              HIGHLIGHT(1)
            Case 33
              FindMyText("You can see an aroused,huge,green snake barring the way in the Southern direction.", 1, 1000)
              HIGHLIGHT(1)
              FindMyText("You can see a huge,green sleepy snake barring the way in the Southern direction.", 1, 1000)
              HIGHLIGHT(1)
              FindMyText("The green snake is nowhere to be seen. You can see a small hole formally guarded by the green snake.", 1, 1000)
              HIGHLIGHT(1)
            Case 48
              'plover room
              FindMyText("A hollow voice says 'Plover'...", 1, 1000)
              HIGHLIGHT(1)
            Case 57
              'bear des
              FindMyText("A ferocious cave bear eyeing you from the end of room.", 1, 1000)
              HIGHLIGHT(1)
              FindMyText("A gentle cave bear eyeing you from the end of room.", 1, 1000)
              HIGHLIGHT(1)
              FindMyText("The bear is locked to the wall with a golden chain.", 1, 1000)
              HIGHLIGHT(1)

            Case 71
              FindMyText("A troll stands by the bridge.", 1, 1000)
              HIGHLIGHT(1)
              FindMyText("The troll is nowhere to be seen.", 1, 1000)
              HIGHLIGHT(1)

            Case 77
              FindMyText("A dragon is sprawled on a persian rug.", 1, 1000)
              HIGHLIGHT(1)
              FindMyText("The body of huge dragon is lying off one side.", 1, 1000)
              HIGHLIGHT(1)

            Case 83
              FindMyText("A troll stands by the bridge and demands treasure as toll.", 1, 1000)
              HIGHLIGHT(1)
              FindMyText("The troll is nowhere to be seen.", 1, 1000)
              HIGHLIGHT(1)
            Case 90
              'beanstalk grows
              FindMyText("There is a huge beanstalk poking out of the west pit up the hole.", 1, 1000)
              HIGHLIGHT(1)

            Case 112
              'highlight xyzy room #112
              FindMyText("A hollow voice says 'Xyzy'...", 1, 1000)
              HIGHLIGHT(1)

          End Select
      End Select

    Catch ex As Exception
    End Try

  End Sub

  ''' <summary>
  ''' Styles whatever FindMyText last selected: 1 gives yellow-green text, 2 gives bold black on
  ''' cyan, 3 gives bold white on red and 4 gives bold red. Any other value only collapses the
  ''' selection.
  ''' </summary>
  Public Sub HIGHLIGHT(ByVal intType As Integer)

    Select Case intType
      Case 1
        ' strings typed in by the player
        rtxDesc2.SelectionColor = Color.GreenYellow
      Case 2
        ' strings typed in by the player
        rtxDesc2.SelectionColor = Color.Black
        ChangeBold()
        rtxDesc2.SelectionBackColor = Color.Cyan
      Case 3
        ' lose or win text
        rtxDesc2.SelectionColor = Color.White
        ChangeBold()
        rtxDesc2.SelectionBackColor = Color.Red
      Case 4
        ' lose or win text
        rtxDesc2.SelectionColor = Color.Red
        ChangeBold()
    End Select

    ' Collapsing the selection matters because a later search that finds nothing would otherwise
    ' restyle this same text.
    rtxDesc2.SelectionLength = 0
  End Sub


  Public Function FindMyText(ByVal searchText As String, _
                             ByVal searchStart As Integer, _
                             ByVal searchEnd As Integer) As Integer
    ' -1 is returned when the inputs are rejected or the text is absent. Callers here ignore the
    ' index and rely on Find having selected the match.
    Dim retVal As Integer = -1

    ' Search only if search term was specified
    If searchText.Length > 0 And _
       searchStart >= 0 And _
       ((searchEnd > searchStart) Or (searchEnd = -1)) Then

      ' Return the index to the specified search text.
      Dim indexToText As Integer = rtxDesc2.Find( _
                                  searchText, _
                                  searchStart, _
                                  searchEnd, _
                                  RichTextBoxFinds.MatchCase)

      ' Did we find the search term?
      If indexToText >= 0 Then
        ' With MatchCase and the range 1 to 1000 used by every caller, only the first case-exact
        ' match between those character positions is selected.
        retVal = indexToText
      End If
    End If
    ' Return the index to the specified search text.
    Return retVal
  End Function


  ''' <summary>
  ''' The new font keeps the family and size but uses FontStyle.Bold alone, so any italic or
  ''' underline on the selection is dropped.
  ''' </summary>
  Public Sub ChangeBold()
    ' Get the current font.
    Dim bFont As System.Drawing.Font = _
       rtxDesc2.SelectionFont

    Dim bUnderFont As New Font( _
    bFont.FontFamily, _
    bFont.Size, _
    FontStyle.Bold)

    ' Assign the font back to the SelectionFont.
    rtxDesc2.SelectionFont = bUnderFont
  End Sub

  Public Sub DISPLAYITEM()
    Dim intItem As Integer
    Dim intCount As Integer

    'CHECK FOR NO OF ITEMS IN THE ROOM
    For intItem = 1 To 30
      ' Room items are packed from slot 1, so the index of the first empty slot is one more than
      ' the item count. For example, slots holding 7, 12 and then 0 give pintcount 3 and a
      ' two-item list.
      If paintRoomItem(paintPlayer(1), paintPlayer(2), intItem) = 0 Then
        pintcount = intItem
        Exit For
      End If
    Next

    'NO ITEMS IN THE ROOM
    If pintcount = 1 Then
      ' A value of 1 means slot 1 is empty, so no header is written and pintcount is left at 1 for
      ' TEXTHIGHLIGHT.
      Exit Sub
    End If

    '1 or more items exist in the room.
    pstrItem = "You see the following items here..."
    ' The header is kept in pstrItem so that TEXTHIGHLIGHT can search for the same string and
    ' style it.
    rtxDesc2.Text &= vbCrLf & pstrItem & vbCrLf
    For intCount = 1 To pintcount - 1
      rtxDesc2.Text &= pastrItem(paintRoomItem(paintPlayer(1), paintPlayer(2), intCount)) & vbCrLf

    Next

    'highlight name of items in room
    TEXTHIGHLIGHT()

    ' The reset comes after TEXTHIGHLIGHT because that call needs the count to style the header.
    ' Afterwards a 0 stops later passes from restyling it.
    pintcount = 0

  End Sub

  Public Sub GETUSERNAME(ByRef strPlayername As String)
    '/////////////////////////////////////////////////////////////////
    ' Purpose:get username, block if > 10 char

    'INITIALISE
    Dim blnNameOK As Boolean

    ' The loop has no exit except a valid name. If the box is cancelled, InputBox returns an empty
    ' string and the prompt repeats.
    blnNameOK = False
    Do
      Dim strMessage As String = _
          "PLEASE ENTER PLAYER'S NAME (UP TO 10 CHARACTER)" & vbCrLf
      strPlayername = InputBox(strMessage, _
          "REQUIRE YOUR NAME...", "PLAYER")

      'remove spaces at the front or at the end of entry
      strPlayername = Trim(strPlayername)

      ' Length is checked after trimming, so "  abcdefghij  " passes as ten characters. The ByRef
      ' argument is then upper-cased, turning " bob " into "BOB".
      If strPlayername <> "" And strPlayername.Length <= 10 Then
        blnNameOK = True
      End If

    Loop Until (blnNameOK = True)

    'CONVERT TO UPPERCASE
    strPlayername = UCase(strPlayername)

  End Sub '/ GETUSERNAME

End Class
