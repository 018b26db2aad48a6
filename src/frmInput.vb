''' <summary>
''' Dialog that collects a number from the user and leaves it in pstrResponse. On load, the reply is
''' "0" and the box shows "1", fully selected. OK and Enter both go through BUTTONOK, which runs
''' PROCESSTEXT first and closes only if mblnOut allows. Cancel and Escape close with "0".
''' </summary>
Public Class frmInput

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' PROCESSTEXT sets this and BUTTONOK reads it right after. True means the text may be
    ''' returned.
    ''' </summary>
    Private mblnOut As Boolean = False
    Private Sub frmInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any close other than an accepted OK leaves this default of "0".
        pstrResponse = "0"
        txtResponse.Text = "1"
        txtResponse.SelectionStart = 0
        txtResponse.SelectionLength = txtResponse.Text.Length
        txtResponse.Focus()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        BUTTONOK()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        pstrResponse = "0"
        Me.Close()
    End Sub

    Private Sub lstItem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstItem.SelectedIndexChanged
        ' The box gets the zero-based index of the chosen item, not the item's text.
        txtResponse.Text = lstItem.SelectedIndex
    End Sub
    Public Sub BUTTONOK()
        PROCESSTEXT()
        If mblnOut = True Then
            pstrResponse = txtResponse.Text
            Me.Close()
        Else
            txtResponse.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Empty text blocks closing. Non-numeric text such as "abc" becomes "0" and is still accepted.
    ''' </summary>
    Public Sub PROCESSTEXT()
        txtResponse.Text = Trim(txtResponse.Text)
        mblnOut = True
        If txtResponse.Text = "" Then
            mblnOut = False
        ElseIf Not IsNumeric(txtResponse.Text) Then
            txtResponse.Text = "0"
            mblnOut = True
        End If
    End Sub

    Private Sub txtResponse_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtResponse.KeyUp
        If e.KeyCode = Keys.Enter Then
            BUTTONOK()
        End If
        If e.KeyCode = Keys.Escape Then
            pstrResponse = "0"
            Me.Close()
        End If
    End Sub
End Class
