Partial Public Class frmMain
	Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.lblName = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.lblScore = New System.Windows.Forms.Label
		Me.Label18 = New System.Windows.Forms.Label
		Me.lblComplete = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.btnLoadGame = New System.Windows.Forms.Button
		Me.btnSaveGame = New System.Windows.Forms.Button
		Me.btnExit = New System.Windows.Forms.Button
		Me.Panel3 = New System.Windows.Forms.Panel
		Me.picLocation = New System.Windows.Forms.PictureBox
		Me.lblDesc = New System.Windows.Forms.Label
		Me.rtxDesc2 = New CCAVE.RichTextBoxHS
		Me.rtxtEvent = New System.Windows.Forms.RichTextBox
		Me.lblWest = New System.Windows.Forms.Label
		Me.lblEast = New System.Windows.Forms.Label
		Me.lblSouth = New System.Windows.Forms.Label
		Me.lblNorth = New System.Windows.Forms.Label
		Me.Label23 = New System.Windows.Forms.Label
		Me.Label22 = New System.Windows.Forms.Label
		Me.Label21 = New System.Windows.Forms.Label
		Me.Label20 = New System.Windows.Forms.Label
		Me.lblRoomId = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.LstInventory = New System.Windows.Forms.ListBox
		Me.btnSouth = New System.Windows.Forms.Button
		Me.btnEast = New System.Windows.Forms.Button
		Me.btnWest = New System.Windows.Forms.Button
		Me.btnNorth = New System.Windows.Forms.Button
		Me.Label25 = New System.Windows.Forms.Label
		Me.Label28 = New System.Windows.Forms.Label
		Me.btnPick = New System.Windows.Forms.Button
		Me.btnDrop = New System.Windows.Forms.Button
		Me.btnSay = New System.Windows.Forms.Button
		Me.btnUseItem = New System.Windows.Forms.Button
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.lstExamine = New System.Windows.Forms.ListBox
		Me.lblExamine = New System.Windows.Forms.Label
		Me.Label17 = New System.Windows.Forms.Label
		Me.btnOpt1 = New System.Windows.Forms.Button
		Me.btnOpt2 = New System.Windows.Forms.Button
		Me.btnOpt3 = New System.Windows.Forms.Button
		Me.lblOpt1 = New System.Windows.Forms.Label
		Me.lblOpt2 = New System.Windows.Forms.Label
		Me.lblOpt3 = New System.Windows.Forms.Label
		Me.btnOpt4 = New System.Windows.Forms.Button
		Me.lblOpt4 = New System.Windows.Forms.Label
		Me.btnOpt5 = New System.Windows.Forms.Button
		Me.lblOpt5 = New System.Windows.Forms.Label
		Me.TextBox1 = New System.Windows.Forms.TextBox
		Me.Panel1.SuspendLayout()
		Me.Panel3.SuspendLayout()
		Me.SuspendLayout()
		'
		'Panel1
		'
		Me.Panel1.BackColor = System.Drawing.Color.Black
		Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Panel1.Controls.Add(Me.lblName)
		Me.Panel1.Controls.Add(Me.Label2)
		Me.Panel1.Controls.Add(Me.lblScore)
		Me.Panel1.Controls.Add(Me.Label18)
		Me.Panel1.Controls.Add(Me.lblComplete)
		Me.Panel1.Controls.Add(Me.Label1)
		Me.Panel1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Panel1.Location = New System.Drawing.Point(320, 184)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(184, 112)
		Me.Panel1.TabIndex = 2
		'
		'lblName
		'
		Me.lblName.BackColor = System.Drawing.Color.Transparent
		Me.lblName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblName.Location = New System.Drawing.Point(8, 24)
		Me.lblName.Name = "lblName"
		Me.lblName.Size = New System.Drawing.Size(160, 23)
		Me.lblName.TabIndex = 21
		Me.lblName.Text = "lblName"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Label2.Location = New System.Drawing.Point(8, 8)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(48, 16)
		Me.Label2.TabIndex = 20
		Me.Label2.Text = "NAME:"
		'
		'lblScore
		'
		Me.lblScore.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblScore.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.lblScore.Location = New System.Drawing.Point(80, 64)
		Me.lblScore.Name = "lblScore"
		Me.lblScore.Size = New System.Drawing.Size(88, 16)
		Me.lblScore.TabIndex = 19
		Me.lblScore.Text = "lblScore"
		Me.lblScore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label18
		'
		Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label18.Location = New System.Drawing.Point(8, 80)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(64, 8)
		Me.Label18.TabIndex = 9
		Me.Label18.Text = "Game %:"
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblComplete
		'
		Me.lblComplete.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblComplete.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.lblComplete.Location = New System.Drawing.Point(80, 80)
		Me.lblComplete.Name = "lblComplete"
		Me.lblComplete.Size = New System.Drawing.Size(80, 15)
		Me.lblComplete.TabIndex = 18
		Me.lblComplete.Text = "lblComplete"
		Me.lblComplete.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label1
		'
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label1.Location = New System.Drawing.Point(8, 64)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(64, 8)
		Me.Label1.TabIndex = 9
		Me.Label1.Text = "Score:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'btnLoadGame
		'
		Me.btnLoadGame.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.btnLoadGame.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnLoadGame.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnLoadGame.Image = CType(resources.GetObject("btnLoadGame.Image"), System.Drawing.Image)
		Me.btnLoadGame.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.btnLoadGame.Location = New System.Drawing.Point(360, 304)
		Me.btnLoadGame.Name = "btnLoadGame"
		Me.btnLoadGame.Size = New System.Drawing.Size(88, 72)
		Me.btnLoadGame.TabIndex = 5
		Me.btnLoadGame.TabStop = False
		Me.btnLoadGame.Text = "Load Game"
		Me.btnLoadGame.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.btnLoadGame, "Loading existing game from Disc")
		'
		'btnSaveGame
		'
		Me.btnSaveGame.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.btnSaveGame.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnSaveGame.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnSaveGame.Image = CType(resources.GetObject("btnSaveGame.Image"), System.Drawing.Image)
		Me.btnSaveGame.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.btnSaveGame.Location = New System.Drawing.Point(360, 384)
		Me.btnSaveGame.Name = "btnSaveGame"
		Me.btnSaveGame.Size = New System.Drawing.Size(88, 72)
		Me.btnSaveGame.TabIndex = 6
		Me.btnSaveGame.TabStop = False
		Me.btnSaveGame.Text = "Save Game"
		Me.btnSaveGame.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.btnSaveGame, "Save Existing game to Disc")
		'
		'btnExit
		'
		Me.btnExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.btnExit.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnExit.Image = CType(resources.GetObject("btnExit.Image"), System.Drawing.Image)
		Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.btnExit.Location = New System.Drawing.Point(360, 464)
		Me.btnExit.Name = "btnExit"
		Me.btnExit.Size = New System.Drawing.Size(88, 64)
		Me.btnExit.TabIndex = 12
		Me.btnExit.TabStop = False
		Me.btnExit.Text = "End Game"
		Me.btnExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.btnExit, "End Current Game")
		'
		'Panel3
		'
		Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel3.Controls.Add(Me.picLocation)
		Me.Panel3.Controls.Add(Me.lblDesc)
		Me.Panel3.Controls.Add(Me.rtxDesc2)
		Me.Panel3.Controls.Add(Me.rtxtEvent)
		Me.Panel3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Panel3.Location = New System.Drawing.Point(8, 7)
		Me.Panel3.Name = "Panel3"
		Me.Panel3.Size = New System.Drawing.Size(307, 529)
		Me.Panel3.TabIndex = 14
		'
		'picLocation
		'
		Me.picLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.picLocation.Location = New System.Drawing.Point(7, 32)
		Me.picLocation.Name = "picLocation"
		Me.picLocation.Size = New System.Drawing.Size(286, 11)
		Me.picLocation.TabIndex = 57
		Me.picLocation.TabStop = False
		Me.picLocation.Visible = False
		'
		'lblDesc
		'
		Me.lblDesc.BackColor = System.Drawing.Color.Red
		Me.lblDesc.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDesc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.lblDesc.Location = New System.Drawing.Point(7, 7)
		Me.lblDesc.Name = "lblDesc"
		Me.lblDesc.Size = New System.Drawing.Size(286, 23)
		Me.lblDesc.TabIndex = 27
		Me.lblDesc.Text = "lblDesc"
		Me.lblDesc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'rtxDesc2
		'
		Me.rtxDesc2.BackColor = System.Drawing.Color.Black
		Me.rtxDesc2.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rtxDesc2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.rtxDesc2.Location = New System.Drawing.Point(8, 32)
		Me.rtxDesc2.Name = "rtxDesc2"
		Me.rtxDesc2.ReadOnly = True
		Me.rtxDesc2.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
		Me.rtxDesc2.Size = New System.Drawing.Size(288, 232)
		Me.rtxDesc2.TabIndex = 59
		Me.rtxDesc2.Text = "rtxDesc2"
		'
		'rtxtEvent
		'
		Me.rtxtEvent.BackColor = System.Drawing.Color.Black
		Me.rtxtEvent.Font = New System.Drawing.Font("Book Antiqua", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rtxtEvent.ForeColor = System.Drawing.Color.White
		Me.rtxtEvent.Location = New System.Drawing.Point(8, 264)
		Me.rtxtEvent.Name = "rtxtEvent"
		Me.rtxtEvent.ReadOnly = True
		Me.rtxtEvent.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
		Me.rtxtEvent.Size = New System.Drawing.Size(288, 256)
		Me.rtxtEvent.TabIndex = 58
		Me.rtxtEvent.Text = "rtxtEvent"
		'
		'lblWest
		'
		Me.lblWest.BackColor = System.Drawing.Color.Transparent
		Me.lblWest.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWest.Location = New System.Drawing.Point(536, 152)
		Me.lblWest.Name = "lblWest"
		Me.lblWest.Size = New System.Drawing.Size(140, 15)
		Me.lblWest.TabIndex = 21
		Me.lblWest.Text = "lblWest"
		'
		'lblEast
		'
		Me.lblEast.BackColor = System.Drawing.Color.Transparent
		Me.lblEast.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEast.Location = New System.Drawing.Point(536, 136)
		Me.lblEast.Name = "lblEast"
		Me.lblEast.Size = New System.Drawing.Size(140, 15)
		Me.lblEast.TabIndex = 20
		Me.lblEast.Text = "lblEast"
		'
		'lblSouth
		'
		Me.lblSouth.BackColor = System.Drawing.Color.Transparent
		Me.lblSouth.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSouth.Location = New System.Drawing.Point(536, 120)
		Me.lblSouth.Name = "lblSouth"
		Me.lblSouth.Size = New System.Drawing.Size(140, 15)
		Me.lblSouth.TabIndex = 19
		Me.lblSouth.Text = "lblSouth"
		'
		'lblNorth
		'
		Me.lblNorth.BackColor = System.Drawing.Color.Transparent
		Me.lblNorth.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNorth.Location = New System.Drawing.Point(536, 104)
		Me.lblNorth.Name = "lblNorth"
		Me.lblNorth.Size = New System.Drawing.Size(140, 15)
		Me.lblNorth.TabIndex = 18
		Me.lblNorth.Text = "lblNorth"
		'
		'Label23
		'
		Me.Label23.BackColor = System.Drawing.Color.Transparent
		Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label23.Location = New System.Drawing.Point(512, 152)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(20, 15)
		Me.Label23.TabIndex = 17
		Me.Label23.Text = "W:"
		Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label22
		'
		Me.Label22.BackColor = System.Drawing.Color.Transparent
		Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.Location = New System.Drawing.Point(512, 136)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(20, 15)
		Me.Label22.TabIndex = 16
		Me.Label22.Text = "E:"
		Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label21
		'
		Me.Label21.BackColor = System.Drawing.Color.Transparent
		Me.Label21.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label21.Location = New System.Drawing.Point(512, 120)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(20, 15)
		Me.Label21.TabIndex = 15
		Me.Label21.Text = "S:"
		Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label20
		'
		Me.Label20.BackColor = System.Drawing.Color.Transparent
		Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label20.Location = New System.Drawing.Point(512, 104)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(20, 15)
		Me.Label20.TabIndex = 14
		Me.Label20.Text = "N:"
		Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblRoomId
		'
		Me.lblRoomId.BackColor = System.Drawing.Color.Transparent
		Me.lblRoomId.Location = New System.Drawing.Point(720, 520)
		Me.lblRoomId.Name = "lblRoomId"
		Me.lblRoomId.Size = New System.Drawing.Size(53, 14)
		Me.lblRoomId.TabIndex = 25
		Me.lblRoomId.Text = "lblRoomId"
		Me.lblRoomId.Visible = False
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.Color.Blue
		Me.Label15.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Label15.Location = New System.Drawing.Point(320, 8)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(184, 15)
		Me.Label15.TabIndex = 44
		Me.Label15.Text = "INVENTORY  LISTS"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'LstInventory
		'
		Me.LstInventory.BackColor = System.Drawing.Color.Blue
		Me.LstInventory.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LstInventory.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.LstInventory.ItemHeight = 15
		Me.LstInventory.Location = New System.Drawing.Point(320, 24)
		Me.LstInventory.Name = "LstInventory"
		Me.LstInventory.Size = New System.Drawing.Size(184, 154)
		Me.LstInventory.TabIndex = 46
		'
		'btnSouth
		'
		Me.btnSouth.Cursor = System.Windows.Forms.Cursors.PanSouth
		Me.btnSouth.Image = CType(resources.GetObject("btnSouth.Image"), System.Drawing.Image)
		Me.btnSouth.Location = New System.Drawing.Point(552, 72)
		Me.btnSouth.Name = "btnSouth"
		Me.btnSouth.Size = New System.Drawing.Size(32, 30)
		Me.btnSouth.TabIndex = 25
		Me.btnSouth.Text = "&S"
		Me.ToolTip1.SetToolTip(Me.btnSouth, "Go South")
		'
		'btnEast
		'
		Me.btnEast.Cursor = System.Windows.Forms.Cursors.PanEast
		Me.btnEast.Image = CType(resources.GetObject("btnEast.Image"), System.Drawing.Image)
		Me.btnEast.Location = New System.Drawing.Point(584, 56)
		Me.btnEast.Name = "btnEast"
		Me.btnEast.Size = New System.Drawing.Size(32, 29)
		Me.btnEast.TabIndex = 24
		Me.btnEast.Text = "&E"
		Me.ToolTip1.SetToolTip(Me.btnEast, "Go East")
		'
		'btnWest
		'
		Me.btnWest.Cursor = System.Windows.Forms.Cursors.PanWest
		Me.btnWest.Image = CType(resources.GetObject("btnWest.Image"), System.Drawing.Image)
		Me.btnWest.Location = New System.Drawing.Point(520, 56)
		Me.btnWest.Name = "btnWest"
		Me.btnWest.Size = New System.Drawing.Size(32, 29)
		Me.btnWest.TabIndex = 23
		Me.btnWest.Text = "&W"
		Me.ToolTip1.SetToolTip(Me.btnWest, "Go West")
		'
		'btnNorth
		'
		Me.btnNorth.Cursor = System.Windows.Forms.Cursors.PanNorth
		Me.btnNorth.Image = CType(resources.GetObject("btnNorth.Image"), System.Drawing.Image)
		Me.btnNorth.Location = New System.Drawing.Point(552, 40)
		Me.btnNorth.Name = "btnNorth"
		Me.btnNorth.Size = New System.Drawing.Size(32, 29)
		Me.btnNorth.TabIndex = 22
		Me.btnNorth.Text = "&N"
		Me.ToolTip1.SetToolTip(Me.btnNorth, "Go North")
		'
		'Label25
		'
		Me.Label25.BackColor = System.Drawing.Color.Transparent
		Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label25.Font = New System.Drawing.Font("Book Antiqua", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label25.Location = New System.Drawing.Point(512, 8)
		Me.Label25.Name = "Label25"
		Me.Label25.Size = New System.Drawing.Size(144, 24)
		Me.Label25.TabIndex = 26
		Me.Label25.Text = "1. DIRECTIONS"
		Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label28
		'
		Me.Label28.BackColor = System.Drawing.Color.Transparent
		Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label28.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label28.Location = New System.Drawing.Point(664, 8)
		Me.Label28.Name = "Label28"
		Me.Label28.Size = New System.Drawing.Size(128, 24)
		Me.Label28.TabIndex = 33
		Me.Label28.Text = "2. STD ACTIONS"
		Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'btnPick
		'
		Me.btnPick.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnPick.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnPick.Image = CType(resources.GetObject("btnPick.Image"), System.Drawing.Image)
		Me.btnPick.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnPick.Location = New System.Drawing.Point(712, 64)
		Me.btnPick.Name = "btnPick"
		Me.btnPick.Size = New System.Drawing.Size(80, 30)
		Me.btnPick.TabIndex = 34
		Me.btnPick.Text = "&PICK"
		Me.btnPick.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.btnPick, "(P)ick Up an Item")
		'
		'btnDrop
		'
		Me.btnDrop.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnDrop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnDrop.Image = CType(resources.GetObject("btnDrop.Image"), System.Drawing.Image)
		Me.btnDrop.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnDrop.Location = New System.Drawing.Point(712, 96)
		Me.btnDrop.Name = "btnDrop"
		Me.btnDrop.Size = New System.Drawing.Size(80, 30)
		Me.btnDrop.TabIndex = 35
		Me.btnDrop.Text = "&DROP"
		Me.btnDrop.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.btnDrop, "(D)rop an Item")
		'
		'btnSay
		'
		Me.btnSay.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnSay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnSay.Image = CType(resources.GetObject("btnSay.Image"), System.Drawing.Image)
		Me.btnSay.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnSay.Location = New System.Drawing.Point(712, 128)
		Me.btnSay.Name = "btnSay"
		Me.btnSay.Size = New System.Drawing.Size(80, 29)
		Me.btnSay.TabIndex = 40
		Me.btnSay.Text = "S&AY"
		Me.btnSay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.btnSay, "S(A)Y A WORD")
		'
		'btnUseItem
		'
		Me.btnUseItem.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnUseItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnUseItem.Image = CType(resources.GetObject("btnUseItem.Image"), System.Drawing.Image)
		Me.btnUseItem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnUseItem.Location = New System.Drawing.Point(712, 32)
		Me.btnUseItem.Name = "btnUseItem"
		Me.btnUseItem.Size = New System.Drawing.Size(80, 30)
		Me.btnUseItem.TabIndex = 42
		Me.btnUseItem.Text = "&USE"
		Me.btnUseItem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.btnUseItem, "(U)se Inventory")
		'
		'lstExamine
		'
		Me.lstExamine.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.lstExamine.Cursor = System.Windows.Forms.Cursors.Help
		Me.lstExamine.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstExamine.ForeColor = System.Drawing.Color.Blue
		Me.lstExamine.ItemHeight = 14
		Me.lstExamine.Location = New System.Drawing.Point(520, 408)
		Me.lstExamine.Name = "lstExamine"
		Me.lstExamine.Size = New System.Drawing.Size(193, 130)
		Me.lstExamine.TabIndex = 47
		'
		'lblExamine
		'
		Me.lblExamine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblExamine.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblExamine.Location = New System.Drawing.Point(520, 376)
		Me.lblExamine.Name = "lblExamine"
		Me.lblExamine.Size = New System.Drawing.Size(193, 29)
		Me.lblExamine.TabIndex = 49
		Me.lblExamine.Text = "4. EXAMINE ITEMS . . . "
		Me.lblExamine.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.Color.Transparent
		Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label17.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.Location = New System.Drawing.Point(520, 168)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(272, 22)
		Me.Label17.TabIndex = 51
		Me.Label17.Text = "3. SPECIAL OPTIONS"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'btnOpt1
		'
		Me.btnOpt1.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnOpt1.Location = New System.Drawing.Point(512, 200)
		Me.btnOpt1.Name = "btnOpt1"
		Me.btnOpt1.Size = New System.Drawing.Size(20, 22)
		Me.btnOpt1.TabIndex = 52
		Me.btnOpt1.Text = "&1"
		'
		'btnOpt2
		'
		Me.btnOpt2.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnOpt2.Location = New System.Drawing.Point(512, 232)
		Me.btnOpt2.Name = "btnOpt2"
		Me.btnOpt2.Size = New System.Drawing.Size(20, 21)
		Me.btnOpt2.TabIndex = 53
		Me.btnOpt2.Text = "&2"
		'
		'btnOpt3
		'
		Me.btnOpt3.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnOpt3.Location = New System.Drawing.Point(512, 264)
		Me.btnOpt3.Name = "btnOpt3"
		Me.btnOpt3.Size = New System.Drawing.Size(20, 21)
		Me.btnOpt3.TabIndex = 54
		Me.btnOpt3.Text = "&3"
		'
		'lblOpt1
		'
		Me.lblOpt1.BackColor = System.Drawing.Color.Transparent
		Me.lblOpt1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblOpt1.Location = New System.Drawing.Point(536, 200)
		Me.lblOpt1.Name = "lblOpt1"
		Me.lblOpt1.Size = New System.Drawing.Size(232, 30)
		Me.lblOpt1.TabIndex = 55
		'
		'lblOpt2
		'
		Me.lblOpt2.BackColor = System.Drawing.Color.Transparent
		Me.lblOpt2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblOpt2.Location = New System.Drawing.Point(536, 232)
		Me.lblOpt2.Name = "lblOpt2"
		Me.lblOpt2.Size = New System.Drawing.Size(232, 30)
		Me.lblOpt2.TabIndex = 55
		'
		'lblOpt3
		'
		Me.lblOpt3.BackColor = System.Drawing.Color.Transparent
		Me.lblOpt3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblOpt3.Location = New System.Drawing.Point(536, 264)
		Me.lblOpt3.Name = "lblOpt3"
		Me.lblOpt3.Size = New System.Drawing.Size(232, 30)
		Me.lblOpt3.TabIndex = 55
		'
		'btnOpt4
		'
		Me.btnOpt4.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnOpt4.Location = New System.Drawing.Point(512, 296)
		Me.btnOpt4.Name = "btnOpt4"
		Me.btnOpt4.Size = New System.Drawing.Size(20, 21)
		Me.btnOpt4.TabIndex = 54
		Me.btnOpt4.Text = "&4"
		'
		'lblOpt4
		'
		Me.lblOpt4.BackColor = System.Drawing.Color.Transparent
		Me.lblOpt4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblOpt4.Location = New System.Drawing.Point(536, 296)
		Me.lblOpt4.Name = "lblOpt4"
		Me.lblOpt4.Size = New System.Drawing.Size(232, 29)
		Me.lblOpt4.TabIndex = 55
		'
		'btnOpt5
		'
		Me.btnOpt5.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnOpt5.Location = New System.Drawing.Point(512, 328)
		Me.btnOpt5.Name = "btnOpt5"
		Me.btnOpt5.Size = New System.Drawing.Size(20, 22)
		Me.btnOpt5.TabIndex = 54
		Me.btnOpt5.Text = "&5"
		'
		'lblOpt5
		'
		Me.lblOpt5.BackColor = System.Drawing.Color.Transparent
		Me.lblOpt5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblOpt5.Location = New System.Drawing.Point(528, 328)
		Me.lblOpt5.Name = "lblOpt5"
		Me.lblOpt5.Size = New System.Drawing.Size(240, 30)
		Me.lblOpt5.TabIndex = 55
		'
		'TextBox1
		'
		Me.TextBox1.Location = New System.Drawing.Point(640, 56)
		Me.TextBox1.Multiline = True
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.Size = New System.Drawing.Size(48, 20)
		Me.TextBox1.TabIndex = 56
		Me.TextBox1.Text = "TextBox1"
		Me.TextBox1.Visible = False
		'
		'frmMain
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(806, 544)
		Me.Controls.Add(Me.TextBox1)
		Me.Controls.Add(Me.lblOpt1)
		Me.Controls.Add(Me.btnOpt3)
		Me.Controls.Add(Me.btnOpt2)
		Me.Controls.Add(Me.btnOpt1)
		Me.Controls.Add(Me.btnUseItem)
		Me.Controls.Add(Me.btnSay)
		Me.Controls.Add(Me.btnDrop)
		Me.Controls.Add(Me.btnPick)
		Me.Controls.Add(Me.Label28)
		Me.Controls.Add(Me.Label25)
		Me.Controls.Add(Me.btnSouth)
		Me.Controls.Add(Me.btnEast)
		Me.Controls.Add(Me.btnWest)
		Me.Controls.Add(Me.btnNorth)
		Me.Controls.Add(Me.Panel3)
		Me.Controls.Add(Me.btnExit)
		Me.Controls.Add(Me.btnSaveGame)
		Me.Controls.Add(Me.btnLoadGame)
		Me.Controls.Add(Me.Panel1)
		Me.Controls.Add(Me.lblExamine)
		Me.Controls.Add(Me.lstExamine)
		Me.Controls.Add(Me.lblOpt2)
		Me.Controls.Add(Me.lblOpt3)
		Me.Controls.Add(Me.Label17)
		Me.Controls.Add(Me.btnOpt4)
		Me.Controls.Add(Me.lblOpt4)
		Me.Controls.Add(Me.Label15)
		Me.Controls.Add(Me.LstInventory)
		Me.Controls.Add(Me.btnOpt5)
		Me.Controls.Add(Me.lblOpt5)
		Me.Controls.Add(Me.lblNorth)
		Me.Controls.Add(Me.Label20)
		Me.Controls.Add(Me.lblSouth)
		Me.Controls.Add(Me.Label21)
		Me.Controls.Add(Me.lblEast)
		Me.Controls.Add(Me.Label22)
		Me.Controls.Add(Me.lblWest)
		Me.Controls.Add(Me.Label23)
		Me.Controls.Add(Me.lblRoomId)
		Me.Cursor = System.Windows.Forms.Cursors.Arrow
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MinimumSize = New System.Drawing.Size(812, 520)
		Me.Name = "frmMain"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "COLOSSAL CAVE (WWW.CAVEGAMES.EXAMPLE)"
		Me.Panel1.ResumeLayout(False)
		Me.Panel3.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

#End Region

End Class
