Partial Class frmSay
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents Timer1 As System.Windows.Forms.Timer
	Friend WithEvents txtSay As System.Windows.Forms.TextBox
	Friend WithEvents btnSay As System.Windows.Forms.Button
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents lblLabel1 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSay))
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.txtSay = New System.Windows.Forms.TextBox
		Me.btnSay = New System.Windows.Forms.Button
		Me.btnCancel = New System.Windows.Forms.Button
		Me.lblLabel1 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.PictureBox1 = New System.Windows.Forms.PictureBox
		Me.SuspendLayout()
		Me.txtSay.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(192, Byte))
		Me.txtSay.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSay.Location = New System.Drawing.Point(160, 48)
		Me.txtSay.Name = "txtSay"
		Me.txtSay.Size = New System.Drawing.Size(240, 29)
		Me.txtSay.TabIndex = 0
		Me.txtSay.Text = "txtSay"
		Me.btnSay.Location = New System.Drawing.Point(424, 56)
		Me.btnSay.Name = "btnSay"
		Me.btnSay.TabIndex = 1
		Me.btnSay.Text = "SAY"
		Me.btnCancel.Location = New System.Drawing.Point(424, 88)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.TabIndex = 2
		Me.btnCancel.Text = "Cancel"
		Me.lblLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLabel1.Location = New System.Drawing.Point(0, 48)
		Me.lblLabel1.Name = "lblLabel1"
		Me.lblLabel1.Size = New System.Drawing.Size(160, 23)
		Me.lblLabel1.TabIndex = 3
		Me.lblLabel1.Text = "SAY MAGIC WORD: """
		Me.lblLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(400, 48)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(24, 23)
		Me.Label1.TabIndex = 4
		Me.Label1.Text = "''"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
		Me.PictureBox1.Location = New System.Drawing.Point(24, 8)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(72, 32)
		Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.PictureBox1.TabIndex = 5
		Me.PictureBox1.TabStop = False
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(512, 117)
		Me.Controls.Add(Me.PictureBox1)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.lblLabel1)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.btnSay)
		Me.Controls.Add(Me.txtSay)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSay"
		Me.Text = "SAY  A MAGIC WORD . . ."
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
