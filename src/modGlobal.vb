''' <summary>
''' The game state that all forms share. Levels run from 1 to 5 and rooms from 1 to 144 on a
''' grid 12 rooms wide.
''' </summary>
Public Module modGlobal
    Public pstrVersion As String = "GUI COLOSSAL CAVE"
    Public pintTitleSelect As Integer
    Public pstrFilename As String = ""
    Public pstrPlayername As String = ""
    Public pstrGameover As String = ""
    Public pstrItem As String = ""
    Public pstrResponse As String = ""
    Public pintMove As Integer
    Public pintOption As Integer
    Public pintcount As Integer
    ' Awards that raise paintPlayer(4); the completion rate is paintPlayer(4) of these.
    Public pintCompletion As Integer = 15
    Public pintNorthval As Integer = 12
    Public pintSouthval As Integer = 12
    Public pintTotalRoom(5) As Integer
    Public pintTotalDirection As Integer
    Public pintTotalRoomDesc As Integer
    Public pblnGameOver As Boolean
    Public pblnComplete As Boolean
    Public pblnNewRoom As Boolean

    ' Player: 1 level, 2 room, 3 score, 4 awards, 20 to 30 the inventory.
    Public paintPlayer(30) As Integer
    Public paintSpecial(30) As Integer
    Public pablnRoomVisit(144) As Boolean

    ' Rooms by level and room number.
    Public paintRoomDesc(5, 144) As Integer
    Public paintRoomDesc2(5, 144) As Integer
    Public paintNorth(5, 144) As Integer
    Public paintSouth(5, 144) As Integer
    Public paintEast(5, 144) As Integer
    Public paintWest(5, 144) As Integer
    Public paintRoomItem(5, 144, 30) As Integer
    Public paintRoomExam(5, 144, 4) As Integer
    Public paintRoomOption(5, 144, 5) As Integer

    ' Texts: items and examine entries to 225, exits 0 to 100, room texts and options.
    Public pastrItem(225) As String
    Public pastrItemExam(225) As String
    Public pastrDirection(100) As String
    Public pastrDirectExam(100) As String
    Public pastrRoomDesc(300) As String
    Public pastrOption(40) As String
    Public pastrListExam(38) As String

    ' Hall of fame: name, score, completion % and moves of the ten best.
    Public pastrHOF(10) As String
    Public paintHOF(10) As Integer
    Public paintHOFP(10) As Integer
    Public paintHOFM(10) As Integer
End Module
