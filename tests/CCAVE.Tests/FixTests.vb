''' <summary>Option buttons 4 and 5, the singing bird, and the clam's own state.</summary>
Public Class FixTests
    ''' <summary>
    ''' Room 17 with item 3 carried shows a fourth option labelled as a walk; option 4 leads to room
    ''' 35 and option 5 to room 34.
    ''' </summary>
    <Fact>
    Public Sub Option_buttons_4_and_5_answer()
        Ui.Run(Sub()
                   Dim m = NewGame()
                   Place(m, 17, 3)
                   Assert.Equal("Walk to the tall canyon", Text(m, "lblOpt4"))
                   Opt(m, 4)
                   Assert.Equal(35, paintPlayer(2))
                   ' The player goes back to room 17 first, because option 4 left them in room 35.
                   Place(m, 17, 3)
                   Opt(m, 5)
                   Assert.Equal(34, paintPlayer(2))
               End Sub)
    End Sub

    <Fact>
    Public Sub The_bird_is_announced_where_it_lies_and_not_with_the_spices()
        Ui.Run(Sub()
                   Dim m = NewGame()
                   ' At the start the singing line shows in room 127's second description, yet
                   ' dropping item 30 in room 36 must not add it there.
                   Place(m, 127, 3)
                   Assert.Contains("cheerful little bird is singing", Text(m, "rtxDesc2"))
                   Place(m, 36, 3, 30)
                   Drop(m, 30)
                   Assert.DoesNotContain("cheerful little bird is singing", Text(m, "rtxDesc2"))
               End Sub)
    End Sub

    <Fact>
    Public Sub The_clam_and_the_dragon_can_be_done_in_either_order()
        Ui.Run(Sub()
                   Dim m = NewGame()
                   Place(m, 6, 3)
                   Opt(m, 3)
                   Assert.True(Lies(13, 12))
                   Place(m, 77, 3)
                   Assert.Contains("A dragon is sprawled on a persian rug.", Text(m, "rtxDesc2"))
                   ' With only the clam opened, the dragon still holds room 77, so east is
                   ' refused.
                   Go(m, "E")
                   Assert.Equal(77, paintPlayer(2))
                   m = NewGame()
                   Place(m, 77, 3)
                   Opt(m, 1)
                   Place(m, 6, 3)
                   Opt(m, 3)
                   Assert.True(Lies(13, 12))
                   Assert.Equal(2, paintPlayer(4))
               End Sub)
    End Sub
End Class
