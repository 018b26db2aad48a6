Partial Public Class frmTitle

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmTitle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblTitle.Text = pstrVersion
    End Sub

    ' Each choice is left in pintTitleSelect for the main window: 1 new game, 2 load game,
    ' 3 help and 4 license, which open their window here and then return.
    Private Sub btnNewGame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewGame.Click
        pintTitleSelect = 1
        Me.Close()
    End Sub

    Private Sub btnLoadGame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadGame.Click
        pintTitleSelect = 2
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        pintTitleSelect = 3
        Dim frm As New frmHelp
        frm.ShowDialog()
        Me.Close()
    End Sub

    Private Sub btnLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLicense.Click
        pintTitleSelect = 4
        Dim frm As New frmLicense
        frm.ShowDialog()
        Me.Close()
    End Sub
End Class
