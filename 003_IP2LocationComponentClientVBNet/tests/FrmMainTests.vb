Imports System.IO
Imports IP2LocationComponentClientVBNet
Imports Xunit

' Runs under Mono with MONO_IOMAP=all: the form's database path lands in this folder's "C:/Program Files/...".
Public Class FrmMainTests
    ''' <summary>
    ''' DatabaseProblemsShowTheirMessages moves this file aside and restores it, so the other tests
    ''' here need it in place.
    ''' </summary>
    Const Database As String = "C:/Program Files/IP2Location/IP-COUNTRY-SAMPLE.BIN"

    ' The form that Sub Main runs: My.Forms.frmMain, typed into and queried.
    Private Shared Function Query(address As String) As String
        ' My.Forms keeps one default instance, so every call reuses the same form, and its result
        ' box carries over from one query to the next.
        Dim form As frmMain = IP2LocationComponentClientVBNet.My.MyProject.Forms.frmMain
        form.Show()
        form.txtIPAddress.Text = address
        ' The click runs inside Answered, so any message box the query raises is closed and its
        ' text returned; Nothing means the query finished without one.
        Return Answered(AddressOf form.btnQuery.PerformClick)
    End Function

    Private Shared Function Lines() As String()
        ' RemoveEmptyEntries makes a cleared box give an empty array rather than one empty string.
        Return IP2LocationComponentClientVBNet.My.MyProject.Forms.frmMain.txtIPResult.Text.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    <Theory>
    <InlineData("8.8.8.8", "IP Address: 8.8.8.8", "Country Code: US")>
    <InlineData("localhost", "IP Address: 127.0.0.1", "Country Code: -")>
    Public Sub QueryFillsTheBoxWithTheLabelledLines(address As String, first As String, country As String)
        Assert.Null(Query(address))
        Dim result = Lines()
        Assert.Equal(21, result.Length)
        Assert.Equal(first, result(0))
        Assert.Equal(country, result(2))
        Assert.Equal("Latitude: 0", result(7))
        Assert.Equal("Elevation: 0", result(19))
    End Sub

    <Theory>
    <InlineData("", "IP Address cannot be blank.")>
    <InlineData("   ", "IP Address cannot be blank.")>
    <InlineData("999.1.1.1", "Invalid IP Address.")>
    Public Sub BadInputShowsItsMessageAndClearsTheEarlierResult(address As String, expected As String)
        ' A good query fills the box first, so the Assert.Empty below shows that the bad input
        ' cleared it.
        Query("8.8.8.8")
        Assert.Equal(expected, Query(address))
        Assert.Empty(Lines())
    End Sub

    <Fact>
    Public Sub DatabaseProblemsShowTheirMessages()
        ' With the file moved away the form reports the path; a two-field text file written in its
        ' place exists but fails to parse, and the form shows the format exception's own message.
        File.Move(Database, Database & ".away")
        Try
            Assert.Equal("Invalid Database Path.", Query("8.8.8.8"))
            File.WriteAllText(Database, """x"",""y""")
            Assert.Equal("Input string was not in a correct format.", Query("8.8.8.8"))
        Finally
            ' File.Move will not overwrite, so the written file goes first; File.Delete does
            ' nothing if an assertion failed before it was written.
            File.Delete(Database)
            File.Move(Database & ".away", Database)
        End Try
    End Sub
End Class
