Imports System.Globalization
Imports System.Threading
Imports Cylaza.Mediware.CAS.Core

''' <summary>
''' The dates the page writes into its fields and reads back from them.
''' </summary>
Public Class GenFunctionTests

    ''' <summary>
    ''' Runs under a culture whose date separator is a dot, so a slash surviving in the output shows
    ''' that the invariant culture is used, not the thread's culture.
    ''' </summary>
    <Fact>
    Public Sub DatesGoOutAndComeBackInTheirFormat()
        Dim culture As CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        Try
            Dim genFun As New GenFunction
            Assert.Equal("05/03/2026", genFun.GetDateString(New Date(2026, 3, 5), "dd/MM/yyyy"))
            Dim value As Date
            genFun.ConvertToDate("31/12/2026", value, "dd/MM/yyyy")
            Assert.Equal(New Date(2026, 12, 31), value)
            ' Month 31 does not parse as dd/MM/yyyy, so value keeps the earlier result; the empty
            ' text below likewise leaves it unchanged.
            genFun.ConvertToDate("12/31/2026", value, "dd/MM/yyyy")
            Assert.Equal(New Date(2026, 12, 31), value)
            genFun.ConvertToDate("", value, "dd/MM/yyyy")
            Assert.Equal(New Date(2026, 12, 31), value)
        Finally
            ' Restores the thread's culture even when an assertion fails, so later tests on this
            ' thread are unaffected.
            Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

End Class
