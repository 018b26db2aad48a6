''' <summary>
''' Picks a whole number for the random exits: GenerateValue(min, max) stores a value from min to
''' max inclusive in randomValue.
''' </summary>
Public Class RandomGenerator
    Private Shared mobjRandom As New Random

    Public randomValue As Integer

    Public Sub GenerateValue(ByVal intMin As Integer, ByVal intMax As Integer)
        randomValue = mobjRandom.Next(intMin, intMax + 1)
    End Sub
End Class
