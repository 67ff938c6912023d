''' <summary>
''' Checks that ConvertToDate rejects text laid out other than its format, and that a date it parses
''' comes back unchanged from GetDateString.
''' </summary>
Public Class GenFunctionTests
    <Fact>
    Public Sub ConvertToDateTakesOnlyItsFormat()
        Dim genFun As New GenFunction
        Dim value As Date
        Assert.False(genFun.ConvertToDate("2026-12-04 13:30:00", value, "dd/MM/yyyy hh:mm:ss tt"))
        Assert.True(genFun.ConvertToDate("04/12/2026 01:30:00 PM", value, "dd/MM/yyyy hh:mm:ss tt"))
        Assert.Equal("04/12/2026 01:30:00 PM", genFun.GetDateString(value, "dd/MM/yyyy hh:mm:ss tt"))
    End Sub
End Class
