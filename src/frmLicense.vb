Partial Public Class frmLicense
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmLicense_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call TabulateInfo("/TXT/Freeware.rtf")
    End Sub
    Sub TabulateInfo(ByVal strfilename As String)
        rtxtDisplay.Clear()
        ' The file is looked up under the application's base directory, not the working directory.
        Dim fileName As String = AppDomain.CurrentDomain.BaseDirectory & strfilename
        ' LoadFile throws if the file is missing or is not valid RTF.
        rtxtDisplay.LoadFile(fileName, RichTextBoxStreamType.RichText)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
