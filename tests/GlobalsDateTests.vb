Imports System.Globalization
Imports System.Threading

Public Class GlobalsDateTests

    ''' <summary>
    ''' Every input means 14 March 2017 under de-DE, including the Mrz month abbreviation, the
    ''' digits-only form and a two-digit year.
    ''' </summary>
    <Theory>
    <InlineData("14.03.2017")>
    <InlineData("14/03/2017")>
    <InlineData("2017-03-14")>
    <InlineData("14.Mrz.2017")>
    <InlineData("14032017")>
    <InlineData("14.03.17")>
    Public Sub ConvertDateISO8601GivesYearMonthDay(input As String)
        Dim culture As CultureInfo = Thread.CurrentThread.CurrentCulture
        ' The culture is switched for parsing and restored in Finally, so other tests on this
        ' thread keep theirs.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        Try
            Assert.Equal("20170314", Globals.ConvertDateISO8601(input))
        Finally
            Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub ConvertDateISO8601SwapsMonthAndDayOnlyForUsSlashDates()
        Dim culture As CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        Try
            ' Under en-US, 3/14/2017 is month/day/year, and the result is still year, month, day.
            Assert.Equal("20170314", Globals.ConvertDateISO8601("3/14/2017"))
        Finally
            Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    ''' <summary>
    ''' 11 PM gains 12 hours (23), 12 AM becomes hour 00, 12 PM stays 12, and a one-digit hour
    ''' followed by Uhr is padded to 07.
    ''' </summary>
    <Theory>
    <InlineData("11:30:15 PM", "233015")>
    <InlineData("12:05:00 AM", "000500")>
    <InlineData("12:05:00 PM", "120500")>
    <InlineData("7:05:09 Uhr", "070509")>
    Public Sub ConvertTimeISO8601GivesHoursMinutesSeconds(input As String, expected As String)
        Assert.Equal(expected, Globals.ConvertTimeISO8601(input))
    End Sub

End Class
