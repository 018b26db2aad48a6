Partial Class frmLicense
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

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents rtxtDisplay As System.Windows.Forms.RichTextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.rtxtDisplay = New System.Windows.Forms.RichTextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'rtxtDisplay
        '
        Me.rtxtDisplay.Location = New System.Drawing.Point(8, 8)
        Me.rtxtDisplay.Name = "rtxtDisplay"
        Me.rtxtDisplay.ReadOnly = True
        Me.rtxtDisplay.Size = New System.Drawing.Size(376, 160)
        Me.rtxtDisplay.TabIndex = 0
        Me.rtxtDisplay.Text = "GUI Colossal Cave License Agreement."
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(128, 176)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "OK"
        '
        'frmLicense
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(392, 205)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.rtxtDisplay)
        Me.Name = "frmLicense"
        Me.Text = "COLOSSAL CAVE TERMS AND CONDITIONS"
        Me.ResumeLayout(False)

    End Sub

End Class
