''' <summary>
''' Plays frmMain as a user would: clicks its buttons and answers the dialogs they open.
''' </summary>
Public Module Game
    ''' <summary>Starts the program's main window and picks NEW GAME on the title screen.</summary>
    Public Function NewGame(Optional ByVal name As String = "tester") As frmMain
        Ui.Answer(Sub(f) Ui.Click(f, "1. NEW"))
        Ui.Answer(Sub(f) TypeAndOk(f, name))
        Dim m As New frmMain
        m.Show()
        Return m
    End Function

    ''' <summary>Types into the InputBox and presses OK.</summary>
    Public Sub TypeAndOk(ByVal f As Form, ByVal text As String)
        Ui.All(f).OfType(Of TextBox)().First().Text = text
        Ui.Click(f, "OK")
    End Sub

    Public Sub Press(ByVal m As Form, ByVal button As String)
        Ui.Find(Of Button)(m, button).PerformClick()
    End Sub

    ''' <summary>Moves one step: "N", "S", "E" or "W".</summary>
    Public Sub Go(ByVal m As frmMain, ByVal directions As String)
        For Each d As Char In directions
            Press(m, "btn" & Choose("NSEW".IndexOf(d) + 1, "North", "South", "East", "West"))
        Next
    End Sub

    ''' <summary>Answers the item list of PICK, DROP or USE with a number.</summary>
    Public Sub Reply(ByVal number As Integer)
        Ui.Answer(Sub(f)
                      Ui.Find(Of TextBox)(f, "txtResponse").Text = number.ToString()
                      Ui.Find(Of Button)(f, "btnOK").PerformClick()
                  End Sub)
    End Sub

    Public Sub Pick(ByVal m As frmMain, ByVal item As Integer)
        Reply(RoomSlot(item))
        Press(m, "btnPick")
    End Sub

    Public Sub Drop(ByVal m As frmMain, ByVal item As Integer)
        Reply(InventorySlot(item))
        Press(m, "btnDrop")
    End Sub

    Public Sub Use(ByVal m As frmMain, ByVal item As Integer)
        Reply(InventorySlot(item))
        Press(m, "btnUseItem")
    End Sub

    Public Sub Opt(ByVal m As frmMain, ByVal number As Integer)
        Press(m, "btnOpt" & number)
    End Sub

    Public Sub Say(ByVal m As frmMain, ByVal word As String)
        Ui.Answer(Sub(f)
                      Ui.Find(Of TextBox)(f, "txtSay").Text = word
                      Ui.Find(Of Button)(f, "btnSay").PerformClick()
                  End Sub)
        Press(m, "btnSay")
    End Sub

    ''' <summary>Acknowledges the next message box.</summary>
    Public Sub Ok()
        Ui.Answer(Sub(f) Ui.Click(f, "OK"))
    End Sub

    Public Function Text(ByVal m As Form, ByVal control As String) As String
        Return m.Controls.Find(control, True)(0).Text
    End Function

    Public Function RoomSlot(ByVal item As Integer) As Integer
        For i As Integer = 1 To 30
            If paintRoomItem(paintPlayer(1), paintPlayer(2), i) = item Then Return i
        Next
        Throw New InvalidOperationException("item " & item & " is not in room " & paintPlayer(2))
    End Function

    Public Function InventorySlot(ByVal item As Integer) As Integer
        For i As Integer = 1 To 11
            If paintPlayer(i + 19) = item Then Return i
        Next
        Throw New InvalidOperationException("item " & item & " is not carried")
    End Function

    Public Function Carries(ByVal item As Integer) As Boolean
        For i As Integer = 20 To 30
            If paintPlayer(i) = item Then Return True
        Next
        Return False
    End Function

    Public Function Lies(ByVal item As Integer, ByVal room As Integer) As Boolean
        For i As Integer = 1 To 30
            If paintRoomItem(1, room, i) = item Then Return True
        Next
        Return False
    End Function

    ''' <summary>Puts the player in a room holding the given items, as play would leave them.</summary>
    Public Sub Place(ByVal m As frmMain, ByVal room As Integer, ByVal ParamArray items() As Integer)
        For i As Integer = 20 To 30
            paintPlayer(i) = If(i - 20 < items.Length, items(i - 20), 0)
        Next
        paintPlayer(2) = room
        m.UPDATEDISPLAY()
    End Sub
End Module
