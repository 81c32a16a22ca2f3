''' <summary>
''' Checks that ConvertToDate reads only the exact format given, taking 02:30 PM as 14:30, and that
''' a failed parse leaves Value at DateTime.MinValue.
''' </summary>
Public Class GenFunctionTests

    <Fact>
    Public Sub ConvertToDateReadsOnlyTheGivenFormat()
        Dim Value As DateTime
        Assert.True(New GenFunction().ConvertToDate("15/12/2026 02:30 PM", Value, "dd/MM/yyyy hh:mm tt"))
        Assert.Equal(New DateTime(2026, 12, 15, 14, 30, 0), Value)
        Assert.False(New GenFunction().ConvertToDate("2026-12-15", Value, "dd/MM/yyyy"))
        Assert.Equal(DateTime.MinValue, Value)
    End Sub

End Class
