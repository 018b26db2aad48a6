Option Strict Off
Option Explicit On
Public Class frmStatus
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	Public Overloads Sub Show(ByVal Message As String)
		lblStatus.Text = Message
		Me.Show()
		' DoEvents handles pending paint messages so the new message shows before this method
		' returns.
		Application.DoEvents()
	End Sub

    Private Sub frmStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = pstrVersion
    End Sub
End Class
