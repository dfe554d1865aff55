Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports IP2Location_dotNET_Component
Imports Xunit

' Each test starts from no saved settings; the form keeps them in ip2location-config.ini beside the program.
Public Class Form1Tests
    Implements IDisposable

    ' The form's own expression: under the test host the base folder has no trailing separator.
    Private ReadOnly Config As String = AppDomain.CurrentDomain.BaseDirectory & "ip2location-config.ini"
    ''' <summary>
    ''' Path.Combine supplies the separator itself, so this path is complete whatever the base
    ''' folder ends with.
    ''' </summary>
    Private ReadOnly Database As String = InFolder("IP-COUNTRY-SAMPLE.BIN")

    ''' <summary>
    ''' xUnit makes a new instance for each test, so the constructor and Dispose clear the config
    ''' before and after every test; File.Delete does nothing when the file is absent.
    ''' </summary>
    Public Sub New()
        File.Delete(Config)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(Config)
    End Sub

    Private Shared Function InFolder(name As String) As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name)
    End Function

    ' Form1 as the start creates it, shown so that it loads its settings.
    Private Shared Function Started() As Form1
        ' A new Form1 each time, so a second call in one test reads what the first form saved.
        Dim form As New Form1()
        form.Show()
        Return form
    End Function

    ' Makes a file dialog's choice as the dialog would: the name set, then FileOk raised.
    Private Shared Function Choose(dialog As FileDialog, name As String) As String
        dialog.FileName = name
        ' OnFileOk is protected, so reflection raises it with a fresh CancelEventArgs; through
        ' Answered, any message box the dialog's handler opens is closed and its text returned.
        Return Answered(Sub() GetType(FileDialog).GetMethod("OnFileOk", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dialog, {New CancelEventArgs()}))
    End Function

    Private Function Queried(address As String, Optional database As String = "IP-COUNTRY-SAMPLE.BIN") As Form1
        ' The config's first line is the database path, written before Show so the form loads it;
        ' "missing.BIN" gives a path in the folder with no file behind it.
        File.WriteAllLines(Config, {InFolder(database)})
        Dim form = Started()
        form.SingleIP.Text = address
        form.QuerySingleIPButton.PerformClick()
        Return form
    End Function

    Private Shared Function Row(form As Form1, index As Integer) As String()
        ' Cells keep column order, with index 0 holding the address; CStr turns an empty cell into
        ' Nothing.
        Return form.MyGrid.Rows(index).Cells.Cast(Of DataGridViewCell)().Select(Function(cell) CStr(cell.Value)).ToArray()
    End Function

    <Fact>
    Public Sub SettingsAreSavedAndReadAtStart()
        Dim form = Started()
        ' Without a config the form opens on tab 1; once settings are saved, a new form opens on
        ' tab 0, as checked below.
        Assert.Equal(1, form.AllTabs.SelectedIndex)
        Choose(form.BINIPv4FileDialog, Database)
        Choose(form.LicenseFileDialog, InFolder("license.key"))
        Assert.True(form.EvaluationWarning.Visible)
        Assert.Equal("Settings saved successfully.", Answered(AddressOf form.SaveSettingsButton.PerformClick))
        ' The config holds two lines: the BIN path, then the license path.
        Assert.Equal({Database, InFolder("license.key")}, File.ReadAllLines(Config))
        Assert.False(form.EvaluationWarning.Visible)

        Dim again = Started()
        Assert.Equal(Database, again.BINFile.Text)
        Assert.Equal(0, again.AllTabs.SelectedIndex)
    End Sub

    <Fact>
    Public Sub UnsavedSettingsAreGuarded()
        Dim form = Started()
        Choose(form.LicenseFileDialog, InFolder("license.key"))
        ' Leaving the tab with unsaved changes shows this message and the selection stays at 1.
        Assert.Equal("Please either save or cancel changes before you proceed further.", Answered(Sub() form.AllTabs.SelectedIndex = 0))
        Assert.Equal(1, form.AllTabs.SelectedIndex)
        form.CancelSettingsButton.PerformClick()
        Assert.Equal("", form.LicenseFile.Text)
        Assert.False(form.SaveSettingsButton.Enabled)
        Choose(form.LicenseFileDialog, InFolder("license.key"))
        ' A save without a BIN file is refused: no config is written and Save stays enabled.
        Assert.Equal("Please select a valid BIN database file.", Answered(AddressOf form.SaveSettingsButton.PerformClick))
        Assert.False(File.Exists(Config))
        Assert.True(form.SaveSettingsButton.Enabled)

        ' A config file that cannot be written is reported, and the changes stay unsaved.
        Choose(form.BINIPv4FileDialog, Database)
        ' A directory at the config path makes the write fail; removing it in Finally keeps
        ' Dispose's File.Delete from meeting a directory.
        Directory.CreateDirectory(Config)
        Try
            Assert.Equal("Access to the path '" & Config & "' is denied.", Answered(AddressOf form.SaveSettingsButton.PerformClick))
            Assert.True(form.SaveSettingsButton.Enabled)
        Finally
            Directory.Delete(Config)
        End Try
    End Sub

    <Fact>
    Public Sub SingleQueryShowsOneRowOf21Columns()
        Dim form = Queried("8.8.8.8")
        Assert.Equal(1, form.MyGrid.Rows.Count)
        Dim cells = Row(form, 0)
        Assert.Equal(21, cells.Length)
        ' Columns 0 to 2 are address, country code and country name.
        Assert.Equal({"8.8.8.8", "US", "United States of America"}, cells.Take(3))
        Assert.Equal("0", cells(6))
    End Sub

    <Theory>
    <InlineData("   ", "IP-COUNTRY-SAMPLE.BIN", "IP Address cannot be blank.")>
    <InlineData("999.1.1.1", "IP-COUNTRY-SAMPLE.BIN", "Invalid IP Address.")>
    <InlineData("8.8.8.8", "missing.BIN", "Invalid Database Path.")>
    Public Sub FailedQueryShowsItsMessageInEveryColumn(address As String, database As String, message As String)
        ' Skip(1) drops the address column, leaving 20 cells that each hold the message.
        Assert.Equal(Enumerable.Repeat(message, 20), Row(Queried(address, database), 0).Skip(1))
    End Sub

    <Fact>
    Public Sub FileQueryShowsARowForEachLineAndTheProgress()
        File.WriteAllLines(Config, {Database})
        ' Each line gets its own row, the blank one included, so 3 lines give 3 rows and the
        ' progress text reads "3 of 3 done (100%)".
        File.WriteAllLines(InFolder("addresses.txt"), {"8.8.8.8", "", "999.1.1.1"})
        Dim form = Started()
        Choose(form.MultipleIPFileDialog, InFolder("addresses.txt"))
        form.QueryMultipleIPButton.PerformClick()
        Assert.Equal(3, form.MyGrid.Rows.Count)
        Assert.Equal({"US", "IP Address cannot be blank.", "Invalid IP Address."}, {Row(form, 0)(1), Row(form, 1)(1), Row(form, 2)(1)})
        Assert.Equal("3 of 3 done (100%)", form.MyProgress.Text)
        ' The button is visible again once the run has finished.
        Assert.True(form.QueryMultipleIPButton.Visible)
    End Sub

    <Fact>
    Public Sub GridIsExportedToCsvTsvAndXml()
        Dim form = Queried("8.8.8.8")
        Assert.True(form.SaveCSVButton.Enabled)
        Assert.Equal("CSV file saved successfully.", Choose(form.SaveAsCSVDialog, InFolder("out.csv")))
        Dim csv = File.ReadAllLines(InFolder("out.csv"))
        ' The CSV quotes every field and begins with a header row, so the data starts at index 1;
        ' the TSV below has no quotes.
        Assert.StartsWith("""IP"",""Country_Code"",""Country_Name"",""Region_Name""", csv(0))
        Assert.StartsWith("""8.8.8.8"",""US"",""United States of America"",""-""", csv(1))
        Assert.Equal("TSV file saved successfully.", Choose(form.SaveAsTabDialog, InFolder("out.tsv")))
        Assert.StartsWith("8.8.8.8" & vbTab & "US" & vbTab, File.ReadAllLines(InFolder("out.tsv"))(1))
        Choose(form.SaveAsXMLDialog, InFolder("out.xml"))
        ' Each grid row becomes an IP2Location element whose children are named by the column
        ' headers.
        Dim row = XElement.Load(InFolder("out.xml")).Element("IP2Location")
        Assert.Equal("US", row.Element("Country_Code").Value)
        Assert.Equal("-", row.Element("Usage_Type").Value)
    End Sub

    <Fact>
    Public Sub AboutAndFooterShowTheVersionAndThisYear()
        Dim form = Started()
        Assert.Equal("v8.0.0", form.Version.Text)
        Assert.Equal("IP2Location .NET Component " & vbCrLf & "Version 8.0.0", form.AboutStr.Text)
        ' The expected year is taken from Date.Now, so the check holds in any year.
        Assert.Equal("Copyright © vendor.example " & Date.Now.Year, form.Copyright.Text)
        Assert.Equal(form.Copyright.Text, form.AboutCopyright.Text)
        Assert.NotNull(form.PictureBox2.Image)
    End Sub
End Class
