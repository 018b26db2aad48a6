' Main window of a Windows Forms program. The shared Main entry point creates one instance and
' runs it as the application's message loop. The constructor calls InitializeComponent, which
' lives in the other part of this partial class, to build the controls declared here. The
' WithEvents fields let handlers bind to those controls through Handles clauses. The class also
' holds eleven DataSet fields that exist from construction, a DataTable and a DataRow that stay
' Nothing until assigned, a SQL text field, and a flag and two counters with set starting values.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        ' The base Form constructor has to run first, so the controls built by InitializeComponent
        ' are added to a fully constructed form.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposing is True only when called through Dispose, so managed components are released
        ' there; on the finalizer path those objects may already be finalized, so only the base
        ' call runs.
        If disposing Then
            ' Components stays Nothing when the designer added no component that needed a
            ' container, so it is checked before use.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs in both cases so the form's window handle and child controls are
        ' always released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because of WithEvents, assigning a new control to one of these fields moves its
    ''' Handles-clause handlers to the new instance.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnLoadGame As System.Windows.Forms.Button
    Friend WithEvents btnSaveGame As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lblNorth As System.Windows.Forms.Label
    Friend WithEvents lblSouth As System.Windows.Forms.Label
    Friend WithEvents lblEast As System.Windows.Forms.Label
    Friend WithEvents lblWest As System.Windows.Forms.Label
    Friend WithEvents lblRoomId As System.Windows.Forms.Label
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents btnNorth As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents btnPick As System.Windows.Forms.Button
    Friend WithEvents btnDrop As System.Windows.Forms.Button
    Friend WithEvents btnWest As System.Windows.Forms.Button
    Friend WithEvents btnSouth As System.Windows.Forms.Button
    Friend WithEvents btnEast As System.Windows.Forms.Button
    Friend WithEvents btnUseItem As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LstInventory As System.Windows.Forms.ListBox
    Friend WithEvents lstExamine As System.Windows.Forms.ListBox
    Friend WithEvents lblExamine As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btnOpt1 As System.Windows.Forms.Button
    Friend WithEvents btnOpt2 As System.Windows.Forms.Button
    Friend WithEvents lblOpt1 As System.Windows.Forms.Label
    Friend WithEvents lblOpt2 As System.Windows.Forms.Label
    Friend WithEvents lblOpt3 As System.Windows.Forms.Label
    Friend WithEvents btnOpt3 As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblComplete As System.Windows.Forms.Label
    Friend WithEvents btnOpt4 As System.Windows.Forms.Button
    Friend WithEvents lblOpt4 As System.Windows.Forms.Label
    Friend WithEvents lblOpt5 As System.Windows.Forms.Label
    Friend WithEvents btnOpt5 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSay As System.Windows.Forms.Button
    Friend WithEvents rtxtEvent As System.Windows.Forms.RichTextBox
    Friend WithEvents lblScore As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents rtxDesc2 As CCAVE.RichTextBoxHS
    Friend WithEvents picLocation As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
#End Region

    ''' <summary>
    ''' Windows Forms expects a single-threaded apartment, so removing this attribute can break
    ''' clipboard, drag-and-drop and COM calls on this thread.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        ' Application.Run blocks until this form closes, and the process ends when Main returns.
        Application.Run(New frmMain())
    End Sub
#Region " - Class String Variables - "

    ''' <summary>
    ''' Field initializers run after MyBase.New and before InitializeComponent, so every DataSet
    ''' already exists once the constructor finishes.
    ''' </summary>
    Dim ds1 As New DataSet
    Dim ds2 As New DataSet
    Dim ds3 As New DataSet
    Dim ds4 As New DataSet
    Dim ds5 As New DataSet
    Dim ds6 As New DataSet
    Dim ds7 As New DataSet
    Dim ds8 As New DataSet
    Dim ds9 As New DataSet
    Dim ds10 As New DataSet
    Dim ds11 As New DataSet
    ''' <summary>
    ''' Using dt or dr before assigning it throws a NullReferenceException.
    ''' </summary>
    Dim dt As DataTable
    Dim dr As DataRow
    Dim mstrSQL As String
    ''' <summary>
    ''' Starts at 1 rather than the Integer default of 0.
    ''' </summary>
    Dim mintDataset As Integer = 1
    Private mblnLamp As Boolean = False
    ''' <summary>
    ''' Starts at 1 rather than the Integer default of 0.
    ''' </summary>
    Private mintEventLine As Integer = 1


#End Region

End Class
