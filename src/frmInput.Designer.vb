Partial Class frmInput
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents txtResponse As System.Windows.Forms.TextBox
    Friend WithEvents lblEvent As System.Windows.Forms.Label
    Friend WithEvents lstItem As System.Windows.Forms.ListBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblAction As System.Windows.Forms.Label
    Friend WithEvents lblLstdesc As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtResponse = New System.Windows.Forms.TextBox
        Me.lblEvent = New System.Windows.Forms.Label
        Me.lblAction = New System.Windows.Forms.Label
        Me.lstItem = New System.Windows.Forms.ListBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblLstdesc = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtResponse
        '
        Me.txtResponse.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(192, Byte))
        Me.txtResponse.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResponse.Location = New System.Drawing.Point(120, 48)
        Me.txtResponse.MaxLength = 2
        Me.txtResponse.Name = "txtResponse"
        Me.txtResponse.Size = New System.Drawing.Size(40, 26)
        Me.txtResponse.TabIndex = 0
        Me.txtResponse.Text = ""
        '
        'lblEvent
        '
        Me.lblEvent.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEvent.Location = New System.Drawing.Point(24, 48)
        Me.lblEvent.Name = "lblEvent"
        Me.lblEvent.Size = New System.Drawing.Size(88, 23)
        Me.lblEvent.TabIndex = 1
        Me.lblEvent.Text = "Your choice:"
        Me.lblEvent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAction
        '
        Me.lblAction.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAction.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAction.Location = New System.Drawing.Point(16, 16)
        Me.lblAction.Name = "lblAction"
        Me.lblAction.Size = New System.Drawing.Size(152, 23)
        Me.lblAction.TabIndex = 2
        Me.lblAction.Text = "lblAction"
        Me.lblAction.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lstItem
        '
        Me.lstItem.BackColor = System.Drawing.Color.Blue
        Me.lstItem.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstItem.ForeColor = System.Drawing.Color.White
        Me.lstItem.ItemHeight = 17
        Me.lstItem.Location = New System.Drawing.Point(176, 40)
        Me.lstItem.Name = "lstItem"
        Me.lstItem.Size = New System.Drawing.Size(224, 208)
        Me.lstItem.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(48, 144)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(88, 32)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "(Enter) =  OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(48, 192)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 32)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "(Esc) = Cancel"
        '
        'lblLstdesc
        '
        Me.lblLstdesc.BackColor = System.Drawing.Color.Blue
        Me.lblLstdesc.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLstdesc.ForeColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(255, Byte), CType(128, Byte))
        Me.lblLstdesc.Location = New System.Drawing.Point(176, 16)
        Me.lblLstdesc.Name = "lblLstdesc"
        Me.lblLstdesc.Size = New System.Drawing.Size(224, 23)
        Me.lblLstdesc.TabIndex = 6
        Me.lblLstdesc.Text = "lblLstdesc"
        Me.lblLstdesc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmInput
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Aqua
        Me.ClientSize = New System.Drawing.Size(410, 255)
        Me.Controls.Add(Me.lblLstdesc)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lstItem)
        Me.Controls.Add(Me.lblAction)
        Me.Controls.Add(Me.lblEvent)
        Me.Controls.Add(Me.txtResponse)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInput"
        Me.Text = "Require your response . . ."
        Me.ResumeLayout(False)

    End Sub

End Class
