Option Strict On
Option Explicit On 

Partial Public Class frmHelp

    Private mintPic As Integer = 1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()

    End Sub
    Private Sub frmHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Maximize the picture box picHelp
        With picHelp
            .Location = New System.Drawing.Point(136, 32)
            .Width = 568
            .Height = 264
        End With
        lstHelp.SelectedIndex = 0

    End Sub
    Private Sub lstHelp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstHelp.SelectedIndexChanged

        mintPic = 1 'Reset the image counter
        Select Case lstHelp.SelectedIndex
            Case 0
                DISPLAYPIC()
            Case 1
                DISPLAYPIC()
            Case 2
                DISPLAYPIC()
            Case 3
                DISPLAYPIC()
        End Select

    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        DISPLAYPIC()
    End Sub
    Public Sub DISPLAYPIC()
        Dim imgOld As Image = picHelp.Image

        Select Case lstHelp.SelectedIndex
            Case 0
                If mintPic = 3 Then 'We are at the end, go to next item in listbox
                    lstHelp.SelectedIndex += 1
                    Exit Sub
                End If
                Select Case mintPic
                    Case 1
                        picHelp.Image = New Bitmap(AppDomain.CurrentDomain.BaseDirectory & "/TXT/INTRO1.JPG")
                    Case 2
                        picHelp.Image = New Bitmap(AppDomain.CurrentDomain.BaseDirectory & "/TXT/INTRO2.JPG")
                End Select
                mintPic += 1
            Case 1
                If mintPic = 2 Then 'We are at the end, go to next item in listbox
                    lstHelp.SelectedIndex += 1
                    Exit Sub
                End If
                Select Case mintPic
                    Case 1
                        picHelp.Image = New Bitmap(AppDomain.CurrentDomain.BaseDirectory & "/TXT/MISSION.JPG")
                End Select
                mintPic += 1
            Case 2
                If mintPic = 2 Then 'We are at the end, go to next item in listbox
                    mintPic = 1
                    lstHelp.SelectedIndex += 1
                    Exit Sub
                End If
                Select Case mintPic
                    Case 1
                        picHelp.Image = New Bitmap(AppDomain.CurrentDomain.BaseDirectory & "/TXT/NAVIGATION.JPG")
                End Select
                mintPic += 1
            Case 3 'GUI Items have 6 pictures, then go back to the first item to cycle again
                If mintPic = 7 Then 'We are at the end
                    mintPic = 1
                    lstHelp.SelectedIndex = 0
                    Exit Sub
                End If
                Select Case mintPic
                    Case 1
                        picHelp.Image = New Bitmap(AppDomain.CurrentDomain.BaseDirectory & "/TXT/GUI1.JPG")
                    Case 2
                        picHelp.Image = New Bitmap(AppDomain.CurrentDomain.BaseDirectory & "/TXT/GUI2.JPG")
                    Case 3
                        picHelp.Image = New Bitmap(AppDomain.CurrentDomain.BaseDirectory & "/TXT/GUI3.JPG")
                    Case 4
                        picHelp.Image = New Bitmap(AppDomain.CurrentDomain.BaseDirectory & "/TXT/GUI4.JPG")
                    Case 5
                        picHelp.Image = New Bitmap(AppDomain.CurrentDomain.BaseDirectory & "/TXT/GUI5.JPG")
                    Case 6
                        picHelp.Image = New Bitmap(AppDomain.CurrentDomain.BaseDirectory & "/TXT/GUI6.JPG")
                End Select
                mintPic += 1
        End Select
        ' The page shown before is released once the next one is in its place.
        If imgOld IsNot Nothing Then imgOld.Dispose()

    End Sub
End Class
