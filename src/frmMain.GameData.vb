' Sets up the game's shared state when the main form loads, and resets or advances it later. The
' form stays hidden while a title dialog runs. The value left in pintTitleSelect then chooses one
' of three paths: start a new game, load a saved game picked in a file dialog, or load nothing.
' INITIALDATA fills the direction and item text tables. NEWGAME and LOADNEXTLEVEL read a ROOMINFO
' table into per-level room arrays, then LOADDESCDATA and LOADOPTIONDATA choose their tables by
' the level in paintPlayer(1). Each query goes through mstrSQL, plus mintDataset for CONNECTDATA,
' so both must be set before the connect call; results are read back through dt.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Kept hidden while the modal title dialog and data loading run; it is shown again only
        ' after the Select below finishes.
        Me.Visible = False
        Me.Text = pstrVersion & " (www.cavegame.example)"

        Dim objTitle As New frmTitle

        ' ShowDialog blocks until the title form closes, so pintTitleSelect is read only after the
        ' player has chosen.
        objTitle.ShowDialog()

        ' Case 1 starts a new game and case 2 loads a game. Cases 3, 4 and any other value load no
        ' data, and the form is still made visible at the end.
        Select Case pintTitleSelect
            Case 1
                Dim objStatus As New frmStatus
                objStatus.Show("Setting up standard data")
                ' Standard data is loaded before NEWGAME, so direction and item texts exist before
                ' NEWGAME calls UPDATEDISPLAY.
                INITIALDATA()
                objStatus.Show("Loading New Game Data")
                NEWGAME()
                objStatus.Close()
            Case 2
                ' The file is chosen first, then INITIALDATA runs whatever was chosen, because
                ' both a new game and a loaded game need the standard data.
                LOADGAMEDIALOG()
                Dim objStatus As New frmStatus
                objStatus.Show("Setting up standard data")
                INITIALDATA()
                objStatus.Close()

                ' An empty name means the dialog was cancelled (its title says Esc=NewGame), so
                ' this path falls back to a fresh game.
                If pstrFilename = "" Then
                    Dim objStatus2 As New frmStatus
                    objStatus2.Show("Loading New Game Data")
                    NEWGAME()
                    objStatus2.Close()
                Else
                    LOADGAME()
                End If

            Case 3
                'nothing
            Case 4
                'nothing
        End Select

        Me.Visible = True
        Label17.Focus()
    End Sub


    Private Sub FrmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Passing the CancelEventArgs lets EXITMAIN stop the close by setting e.Cancel.
        EXITMAIN(e)
    End Sub

    ''' <summary>
    ''' Fills level-independent text: direction names and examine texts from the database, and item
    ''' names and examine texts from fixed strings below.
    ''' </summary>
    Public Sub INITIALDATA()

        'retrieve direction standard data
        mintDataset = 1
        mstrSQL = "SELECT * FROM 01DIRECTION"
        ' Dataset number 1 pairs with reading ds1. LOADDESCDATA uses 2 with ds2 and LOADOPTIONDATA
        ' uses 3 with ds3, so the number and the dataset read afterwards must match.
        CONNECTDATA()
        dt = ds1.Tables(0)

        ' This is a row count. It equals the highest direction number only when the numbers run
        ' from 1 without gaps, e.g. rows numbered 1, 2 and 4 give 3.
        pintTotalDirection = dt.Rows.Count
        Dim pNumber As Integer

        For Each dr In dt.Rows
            ' Column 0 is used as the array index, not the row position, so each number must lie
            ' within the array bounds, and skipped numbers leave their entries unset.
            pNumber = dr(0)
            pastrDirection(pNumber) = dr(1)
            pastrDirectExam(pNumber) = dr(2)
        Next

        'ROMITEM1
        pastrItem(1) = "A large set of keys"
        ' Indices 1 to 34 are carried objects. Some pairs are two states of one object: 2/3 is the
        ' lamp unlit and lit, 4/5 the bottle full and empty, 11/12 the clam closed and open.
        pastrItemExam(1) = "It contains many differet keys."
        pastrItem(2) = "A shiny brass lamp"
        pastrItemExam(2) = "It is currently not lit."
        pastrItem(3) = "Brass lamp shinning brightly"
        pastrItemExam(3) = "It is currently lit."
        pastrItem(4) = "A bottle of water"
        pastrItemExam(4) = "It is full of clear water."
        pastrItem(5) = "An empty bottle"
        pastrItemExam(5) = "The bottle is empty."
        pastrItem(6) = "Some tasty food"
        pastrItemExam(6) = "It looks delicious!"
        pastrItem(7) = "Bars of silver"
        pastrItemExam(7) = "A valuable treasure."
        pastrItem(8) = "A large gold nugget"
        pastrItemExam(8) = "A valuable treasure."
        pastrItem(9) = "Small eastern flute"
        pastrItemExam(9) = "Nothing unusual."
        pastrItem(10) = "Few issues of 'Spelunker news' magazines"
        pastrItemExam(10) = "Some old news nothing of interest to you."
        pastrItem(11) = "Enormous clam (closed)"
        pastrItemExam(11) = "It is closed tightly."
        pastrItem(12) = "Enormous clam (opened)"
        pastrItemExam(12) = "It is opened slightly."
        pastrItem(13) = "Glistening pearl"
        pastrItemExam(13) = "A valuable treasure."
        pastrItem(14) = "A persian rug"
        pastrItemExam(14) = "It is thick and nicely stitched."
        pastrItem(15) = "An emerald size of a plovers egg"
        pastrItemExam(15) = "A rare species of egg."
        pastrItem(16) = "A huge platinum pyramid"
        pastrItemExam(16) = "It has a wording carved on it: '[XYZY]in the small brick house.'"
        pastrItem(17) = "A small wicker cage"
        pastrItemExam(17) = "A nicely polished cage."
        pastrItem(18) = "A cheerful little singing bird"
        pastrItemExam(18) = "It is chirping happily."
        pastrItem(19) = "A little axe"
        pastrItemExam(19) = "A heavy ancient axe."
        pastrItem(20) = "Rare coins"
        pastrItemExam(20) = "Perhaps archeologist may be able to determine the year of coin being produced."
        pastrItem(21) = "Precious jewellery"
        pastrItemExam(21) = "It is nice to hold and admire."
        pastrItem(22) = "Diamonds"
        pastrItemExam(22) = "It has a very nice texture."
        pastrItem(23) = "A nest of golden eggs"
        pastrItemExam(23) = "A troll would like to hold it."
        pastrItem(24) = "Jewel-encrusted trident"
        pastrItemExam(24) = "Collectors would like to have this!"
        pastrItem(25) = "Pirates treasure chest"
        pastrItemExam(25) = "All sorts of small little treasure made of gold are inside!"
        pastrItem(26) = "Black rod with a rusty mark on the end"
        pastrItemExam(26) = "It is 3 foot long. The rusty mark at the end looks like an ignition."
        pastrItem(27) = "A small velvet pillow"
        pastrItemExam(27) = "It is soft."
        pastrItem(28) = "A bottle of oil"
        pastrItemExam(28) = "It is filled with oil."
        pastrItem(29) = "A gentle cave bear"
        pastrItemExam(29) = "The bear smiles at you."
        pastrItem(30) = "Rare spices"
        pastrItemExam(30) = "It must be very valuable!"
        pastrItem(31) = "Golden chain"
        pastrItemExam(31) = "Wow, a chain made from gold!"
        pastrItem(32) = "Silver rod"
        pastrItemExam(32) = "It is 2 foot long."
        pastrItem(33) = "Silver coins"
        pastrItemExam(33) = "It is one of the valuable treasures."
        pastrItem(34) = "Knive"
        pastrItemExam(34) = "It is quite sharp and can kill living beings!"


        'room trailers
        pastrItem(200) = "Stream"
        ' Indices from 200 upward are fixed room features that share the same name and examine
        ' arrays. Stages sit side by side, such as 205/206 for the grate, 211 to 213 for the
        ' plant's growth and 218/219 for the dragon.
        pastrItemExam(200) = "Just an ordinary stream."
        pastrItem(201) = "Forest"
        pastrItemExam(201) = "Travel seems to be quite easy with clear forest path ahead."
        pastrItem(202) = "Road"
        pastrItemExam(202) = "Looks like an ordinary road."
        pastrItem(203) = "Rocky bed"
        pastrItemExam(203) = "Looks like an ordinary streambed."
        pastrItem(204) = "Slit"
        pastrItemExam(204) = "A 2-inch slit through which the stream is floating."
        pastrItem(205) = "Steel grate"
        pastrItemExam(205) = "The grate is locked."
        pastrItem(206) = "Steel grate"
        pastrItemExam(206) = "The grate is opened."
        pastrItem(207) = "Well"
        ' Only this text ends with a line break, which adds a blank line after it wherever it is
        ' shown.
        pastrItemExam(207) = "The water looks crystal clean. You heard a hollow voice says:'PLUGH'..." & vbCrLf
        pastrItem(208) = "Spring"
        pastrItemExam(208) = "It looks like an ordinary spring."
        pastrItem(209) = "Hole"
        pastrItemExam(209) = "The hole goes down to an East/West passage."
        pastrItem(210) = "Note on the wall"
        pastrItemExam(210) = "The note says:'You won't get it up the stairs'."
        pastrItem(211) = "A tiny plant"
        pastrItemExam(211) = "It is in need of water."
        pastrItem(212) = "A 12-foot beanstalk"
        pastrItemExam(212) = "It is in need of water."
        pastrItem(213) = "A gigantic beanstalk"
        pastrItemExam(213) = "It is huge and solid."
        pastrItem(214) = "Mirror"
        pastrItemExam(214) = "The mirror is provided for the use of the dwarfs, who are extremely vain."
        pastrItem(215) = "Marks on the window"
        pastrItemExam(215) = "The marks read: 'Plover' with Y2. Sounds like a magic word."
        pastrItem(216) = "Note on the wall"
        pastrItemExam(216) = "It says:'Magic word [XYZY]'"
        pastrItem(217) = "Note on the wall"
        pastrItemExam(217) = "It reads:'Final magic word in brick house:[PHILOS]'"
        pastrItem(218) = "Dragon on the rug"
        pastrItemExam(218) = "It has one eye opened looking at you."
        pastrItem(219) = "Body of dragon"
        pastrItemExam(219) = "It is lying dead after being punched."
        pastrItem(220) = "Mist"
        pastrItemExam(220) = "A white vapour, usually seen from time to time in cavern."
        pastrItem(221) = "Shadowy figure"
        pastrItemExam(221) = "It seems to be trying to attract your attention."
        pastrItem(222) = "Y2 on the rock"
        pastrItemExam(222) = "Y2 is a caver jargon: A common notation on cave maps denoting a secondary entrance."
        pastrItem(223) = "A brass plaque"
        pastrItemExam(223) = "It says:'This version of colossal cave is based on ZXSpectrum 48K version and modified to suit beginner's taste. Enjoy! Tips:Magic words can bring you to a particular place..."
        ' The plaque text is built in two parts by appending to the value assigned just above.
        pastrItemExam(223) = pastrItemExam(223) & "Welcome any suggestion/contribution of ideas towards improvement of this game.'"
        pastrItem(224) = "Ferocious cave bear" 'dynamic, not taking desc from RM_ITEM..
        pastrItemExam(224) = "It seems to be very hungry and frustrated..."
        pastrItem(225) = "Gentle cave bear"
        pastrItemExam(225) = "It seems to be very friendly now..."


    End Sub

    ''' <summary>
    ''' Lets the player pick a saved file of type .ADV, starting in the program folder. Whatever
    ''' FileName holds after the dialog closes, empty on cancel, goes into pstrFilename for
    ''' frmMain_Load to test.
    ''' </summary>
    Public Sub LOADGAMEDIALOG()
        'get the filename to load
        Dim vNdlg As New OpenFileDialog
        With vNdlg
            .Filter = "GUI Colossal Cave Saved Files|*.ADV"
            .Title = "Select File to Load (Esc=NewGame)"
            .Multiselect = False
            ' The dialog itself rejects names of files that do not exist.
            .CheckFileExists = True
            .InitialDirectory = System.AppDomain.CurrentDomain.BaseDirectory
            .ShowDialog()
            pstrFilename = .FileName
            .Dispose()
        End With
    End Sub


    ''' <summary>
    ''' Resets the player and world to a level 1 start. It loads level 1 rooms into slot 1 of the
    ''' room arrays, clears progress flags, loads level 1 texts and options, then enables controls
    ''' and redraws.
    ''' </summary>
    Public Sub NEWGAME()

        Dim pCtr, pCtr2, pCtr3, pCtr4 As Integer

        GETUSERNAME(pstrPlayername)

        'RINFO1 room desc and story text
        mstrSQL = "SELECT * FROM ROOMINFO1"

        ' Room data comes through CONNECTDATA2 into ds11 rather than CONNECTDATA, and only mstrSQL
        ' is set beforehand.
        CONNECTDATA2()
        dt = ds11.Tables(0)

        pintTotalRoom(1) = dt.Rows.Count


        Dim pRoom As Integer

        ' Column layout: 0 room number; 1 and 2 two description texts; 3 to 6 exits north, south,
        ' east and west; 7 to 11 five item slots; 12 to 15 four examine slots; 16 to 20 five
        ' option slots. For example, pCtr2 = 1 reads dr(7) and pCtr4 = 5 reads dr(20), so the
        ' table needs at least 21 columns in this order.
        For Each dr In dt.Rows
            pRoom = dr(0)

            paintRoomDesc(1, pRoom) = dr(1)
            paintRoomDesc2(1, pRoom) = dr(2)
            paintNorth(1, pRoom) = dr(3)
            paintSouth(1, pRoom) = dr(4)
            paintEast(1, pRoom) = dr(5)
            paintWest(1, pRoom) = dr(6)

            For pCtr2 = 1 To 5
                paintRoomItem(1, pRoom, pCtr2) = dr(6 + pCtr2)
            Next

            For pCtr3 = 1 To 4
                paintRoomExam(1, pRoom, pCtr3) = dr(11 + pCtr3)
            Next

            For pCtr4 = 1 To 5
                paintRoomOption(1, pRoom, pCtr4) = dr(15 + pCtr4)
            Next
        Next

        rtxtEvent.Text = ""

        ' Element 1 is the level number. It indexes the first dimension of the room arrays and is
        ' what LOADDESCDATA and LOADOPTIONDATA switch on.
        paintPlayer(1) = 1
        paintPlayer(2) = 14
        paintPlayer(3) = 0
        paintPlayer(4) = 0
        ' Visit flags are cleared for room numbers 1 to 144.
        For pCtr = 1 To 144
            pablnRoomVisit(pCtr) = False
        Next
        ' Only slots 1 to 4 and 20 to 30 of paintPlayer are given values in this method.
        For pCtr = 20 To 30
            paintPlayer(pCtr) = 0
        Next
        For pCtr = 1 To 30
            paintSpecial(pCtr) = 0
        Next

        pblnGameOver = False
        pblnComplete = False
        pintMove = 0

        ' Level texts and options are loaded before controls are enabled and UPDATEDISPLAY draws,
        ' so the first screen shows level 1 data.
        LOADDESCDATA()
        LOADOPTIONDATA()
        ENABLEALL()
        UPDATEDISPLAY()

        ' The image files are read from the PIC folder under the program directory, and the Bitmap
        ' constructor throws if a file is missing. The name ending in 1 matches the pattern
        ' LOADNEXTLEVEL builds from paintPlayer(15).
        Panel3.BackgroundImage = New Bitmap(System.AppDomain.CurrentDomain.BaseDirectory & "/PIC/PANEL3-1.JPG") 'on first load

        Me.BackgroundImage = New Bitmap(System.AppDomain.CurrentDomain.BaseDirectory & "/PIC/MAINBACK1.JPG") 'on first load

    End Sub

    ''' <summary>
    ''' Turns on every movement, action, list and option control. NEWGAME calls it, but
    ''' LOADNEXTLEVEL does not.
    ''' </summary>
    Public Sub ENABLEALL()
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
        btnOpt1.Enabled = True
        btnOpt2.Enabled = True
        btnOpt3.Enabled = True
        btnOpt4.Enabled = True
        btnOpt5.Enabled = True
    End Sub

    ''' <summary>
    ''' Loads room description texts for the level in paintPlayer(1). Only levels 1 to 5 set a
    ''' query, so any other value re-runs whatever query mstrSQL last held.
    ''' </summary>
    Public Sub LOADDESCDATA()
        'retrieve room description data of the current level
        Select Case paintPlayer(1)
            Case 1
                mstrSQL = "SELECT * FROM RMDESCL1"
            Case 2
                mstrSQL = "SELECT * FROM RMDESCL2"
            Case 3
                mstrSQL = "SELECT * FROM RMDESCL3"
            Case 4
                mstrSQL = "SELECT * FROM RMDESCL4"
            Case 5
                mstrSQL = "SELECT * FROM RMDESCL5"
        End Select

        mintDataset = 2
        CONNECTDATA()
        dt = ds2.Tables(0)
        pintTotalRoomDesc = dt.Rows.Count
        ' After this runs, pintTotalDirection holds the description row count rather than the
        ' count taken from the direction table.
        pintTotalDirection = dt.Rows.Count
        Dim pNumber As Integer

        For Each dr In dt.Rows
            ' Entries are keyed by column 0 and nothing is cleared first, so a number absent from
            ' the new level's table keeps the previous level's text.
            pNumber = dr(0)
            pastrRoomDesc(pNumber) = dr(1)
        Next
    End Sub

    ''' <summary>
    ''' Same pattern as LOADDESCDATA but with dataset 3, filling pastrOption. Entries not present in
    ''' the new table keep their old values.
    ''' </summary>
    Public Sub LOADOPTIONDATA()
        Select Case paintPlayer(1)
            Case 1
                mstrSQL = "SELECT * FROM OPTIONL1"
            Case 2
                mstrSQL = "SELECT * FROM OPTIONL2"
            Case 3
                mstrSQL = "SELECT * FROM OPTIONL3"
            Case 4
                mstrSQL = "SELECT * FROM OPTIONL4"
            Case 5
                mstrSQL = "SELECT * FROM OPTIONL5"
        End Select

        mintDataset = 3

        CONNECTDATA()
        dt = ds3.Tables(0)
        Dim pNumber As Integer

        For Each dr In dt.Rows
            pNumber = dr(0)
            pastrOption(pNumber) = dr(1)
        Next

    End Sub

    ''' <summary>
    ''' Loads a later level. The ROOMINFO table and the images are chosen by paintPlayer(15), while
    ''' rows are stored under paintPlayer(1) and the text tables are chosen by it too. If the two
    ''' differ, rooms from one level land under another level's index.
    ''' </summary>
    Public Sub LOADNEXTLEVEL()

        Dim pCtr2, pCtr3, pCtr4 As Integer

        'RINFO room desc and story text
        Select Case paintPlayer(15)
            Case 2
                mstrSQL = "SELECT * FROM ROOMINFO2"
            Case 3
                mstrSQL = "SELECT * FROM ROOMINFO3"
            Case 4
                mstrSQL = "SELECT * FROM ROOMINFO4"
            Case 5
                mstrSQL = "SELECT * FROM ROOMINFO5"

        End Select

        CONNECTDATA2()
        dt = ds11.Tables(0)

        ' The room count is stored in pintTotalRoom(1) whichever level is being loaded.
        pintTotalRoom(1) = dt.Rows.Count


        Dim pRoom As Integer

        For Each dr In dt.Rows
            ' Same 21-column layout as in NEWGAME.
            pRoom = dr(0)

            paintRoomDesc(paintPlayer(1), pRoom) = dr(1)
            paintRoomDesc2(paintPlayer(1), pRoom) = dr(2)
            paintNorth(paintPlayer(1), pRoom) = dr(3)
            paintSouth(paintPlayer(1), pRoom) = dr(4)
            paintEast(paintPlayer(1), pRoom) = dr(5)
            paintWest(paintPlayer(1), pRoom) = dr(6)

            For pCtr2 = 1 To 5
                paintRoomItem(paintPlayer(1), pRoom, pCtr2) = dr(6 + pCtr2)
            Next

            For pCtr3 = 1 To 4
                paintRoomExam(paintPlayer(1), pRoom, pCtr3) = dr(11 + pCtr3)
            Next

            For pCtr4 = 1 To 5
                paintRoomOption(paintPlayer(1), pRoom, pCtr4) = dr(15 + pCtr4)
            Next
        Next

        LOADDESCDATA()
        LOADOPTIONDATA()

        ' Unlike NEWGAME, this neither resets visit flags nor calls ENABLEALL, so that state
        ' carries over from the previous level.
        UPDATEDISPLAY()
        ' File names come from paintPlayer(15); for example, level 3 loads PANEL3-3.JPG and
        ' MAINBACK3.JPG from the PIC folder.
        Panel3.BackgroundImage = New Bitmap(System.AppDomain.CurrentDomain.BaseDirectory & "/PIC/PANEL3-" & paintPlayer(15) & ".JPG")

        Me.BackgroundImage = New Bitmap(System.AppDomain.CurrentDomain.BaseDirectory & "/PIC/MAINBACK" & paintPlayer(15) & ".JPG")

    End Sub

    '-------------------------------
    Sub GETSCORE(ByRef pintScore)

    End Sub


End Class
