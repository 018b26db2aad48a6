''' <summary>
''' Plays a whole game on the shared UI thread from a new named game to the end: a fixed script of
''' direction strings, numbered item calls, option choices and spoken words. Along the way it checks
''' the counters paintPlayer(4) and paintPlayer(2). At the end it asserts the completion flag, a
''' full completion label and a disabled north button. Each step depends on the state left by the
''' ones before, so reordering any call changes every later room and item.
''' </summary>
Public Class WinTests
    ''' <summary>
    ''' A whole game from NEW GAME to the mirror: every award is won by play and all 19
    ''' valuables reach the brick house.
    ''' </summary>
    <Fact>
    Public Sub A_new_game_can_be_won_by_play()
        Ui.Run(Sub()
                   ' The new game starts in the room whose exits the start test checks; "E" then
                   ' leads through its doorway.
                   Dim m = NewGame("winner")
                   Go(m, "E")
                   For Each i In {1, 2, 4, 6} : Pick(m, i) : Next
                   Use(m, 2)
                   Go(m, "WSSS")
                   Use(m, 1) : Opt(m, 1)
                   Go(m, "W") : Pick(m, 16)
                   Go(m, "WW") : Pick(m, 18)
                   Go(m, "EEEE") : Pick(m, 17)
                   Go(m, "WN") : Pick(m, 9)
                   Go(m, "NWWWW")
                   Use(m, 9) : Use(m, 18)
                   Go(m, "S") : Pick(m, 22)
                   Go(m, "S") : Use(m, 6) : Use(m, 1) : Pick(m, 31) : Pick(m, 29)
                   Go(m, "NNN") : Pick(m, 34) : Use(m, 34)
                   Go(m, "N") : Say(m, "PLOVER") : Pick(m, 15) : Say(m, "PLOVER") : Say(m, "PLUGH")
                   ' Several numbered items are dropped here in turn before the script moves on.
                   For Each i In {16, 17, 9, 31, 22, 15} : Drop(m, i) : Next
                   Say(m, "XYZY")
                   Go(m, "EENNWN") : Opt(m, 1) : Pick(m, 14)
                   Go(m, "N") : Pick(m, 25)
                   Go(m, "WN") : Pick(m, 27) : Opt(m, 1)
                   Go(m, "SEEEEN") : Opt(m, 1) : Pick(m, 32)
                   Go(m, "WWWNNN") : Opt(m, 1) : Pick(m, 33) : Opt(m, 1)
                   Go(m, "SS") : Opt(m, 1) : Opt(m, 4)
                   Go(m, "WWW") : Use(m, 32)
                   Go(m, "W") : Pick(m, 21)
                   Go(m, "EE") : Drop(m, 32)
                   Go(m, "NN") : Say(m, "PLUGH")
                   For Each i In {14, 25, 27, 33, 21} : Drop(m, i) : Next
                   Say(m, "PLUGH")
                   Go(m, "SEN") : Pick(m, 10)
                   Go(m, "SE") : Pick(m, 19)
                   Go(m, "E") : Use(m, 4) : Opt(m, 2) : Use(m, 4) : Opt(m, 3) : Pick(m, 8)
                   Go(m, "W") : Say(m, "FEE FIE FOE FOO") : Pick(m, 23)
                   Go(m, "NE") : Opt(m, 1)
                   Go(m, "W") : Use(m, 28)
                   Go(m, "N") : Pick(m, 30) : Opt(m, 1)
                   For Each i In {10, 19, 8, 30} : Drop(m, i) : Next
                   Say(m, "PLUGH")
                   Go(m, "SSEEE") : Pick(m, 7)
                   Go(m, "WN") : Opt(m, 2) : Opt(m, 3) : Opt(m, 2) : Pick(m, 13) : Opt(m, 1) : Opt(m, 1)
                   Go(m, "WWEEEEN") : Use(m, 23)
                   Go(m, "N") : Drop(m, 29)
                   Go(m, "N") : Pick(m, 20)
                   Go(m, "SW") : Pick(m, 26) : Pick(m, 24)
                   Go(m, "ESSW") : Opt(m, 1) : Opt(m, 4)
                   Go(m, "WWNN") : Say(m, "PLUGH")
                   For Each i In {7, 13, 20, 24} : Drop(m, i) : Next
                   ' Before PHILOS is spoken, element 4 of paintPlayer must be 13; after the final
                   ' use it must be 15.
                   Assert.Equal(13, paintPlayer(4))
                   Say(m, "PHILOS")
                   ' Element 2 of paintPlayer must be 144 immediately after the word is spoken.
                   Assert.Equal(144, paintPlayer(2))
                   Reply(InventorySlot(26)) : Ok() : Ok()
                   Press(m, "btnUseItem")
                   ' The last item use must set the completion flag and show 100%.
                   Assert.True(pblnComplete)
                   Assert.Equal(15, paintPlayer(4))
                   Assert.Equal("100%", Text(m, "lblComplete"))
                   ' Movement is switched off once the game is complete, so the north button is
                   ' disabled.
                   Assert.False(Ui.Find(Of Button)(m, "btnNorth").Enabled)
                   ' The form is disposed here, although Run's Finally would also dispose any
                   ' forms still open.
                   m.Dispose()
               End Sub)
    End Sub
End Class
