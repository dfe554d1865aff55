''' <summary>
''' Windows Forms window that looks up location and network details for an IP address typed by the
''' user and lists them in a text box. The Query button clears the output box and passes the typed
''' text to Query. Query builds a new lookup component for each call, points it at a database file
''' and a license file, and runs the lookup. The result's Status string chooses the outcome: "OK"
''' appends one labeled line per field, and known error statuses show a message box instead.
''' </summary>
Public Class frmMain

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread for dialogs and other
    ''' COM-based features.
    ''' </summary>
    <STAThread()>
    Public Shared Sub Main()
        ' Runs the message loop on the form's default instance until that form closes.
        System.Windows.Forms.Application.Run(My.Forms.frmMain)
    End Sub

    Private Sub btnQuery_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQuery.Click
        ' Query only appends lines, so the box is cleared first to keep an earlier result from
        ' staying above the new one.
        txtIPResult.Text = ""
        Call Query(txtIPAddress.Text)
    End Sub

    Private Sub Query(ByVal strIPAddress As String)
        Dim IPResult As New IP2Location.IPResult
        Dim Component As New IP2Location.Component
        Try

            'Perform Query        
            If strIPAddress <> "" Then
                ' Both paths are set on each fresh component before IPQuery, which needs them; a
                ' wrong database path comes back as the "MISSING_FILE" status.
                Component.IPDatabasePath = "C:\Program Files\IP2Location\IP-COUNTRY-SAMPLE.BIN"
                Component.IPLicensePath = "C:\Program Files\IP2Location\License.key"
                IPResult = Component.IPQuery(strIPAddress)

                Select Case IPResult.Status
                    Case "OK"
                        txtIPResult.AppendText("IP Address: " + IPResult.IPAddress + ControlChars.CrLf)
                        txtIPResult.AppendText("City: " + IPResult.City + ControlChars.CrLf)
                        txtIPResult.AppendText("Country Code: " + IPResult.CountryShort + ControlChars.CrLf)
                        txtIPResult.AppendText("Country Name: " + IPResult.CountryLong + ControlChars.CrLf)
                        txtIPResult.AppendText("Postal Code: " + IPResult.ZipCode + ControlChars.CrLf)
                        txtIPResult.AppendText("Domain Name: " + IPResult.DomainName + ControlChars.CrLf)
                        txtIPResult.AppendText("ISP Name: " + IPResult.InternetServiceProvider + ControlChars.CrLf)
                        ' These lines join with & rather than +, so each value is turned into text
                        ' before joining, whatever its type.
                        txtIPResult.AppendText("Latitude: " & IPResult.Latitude & ControlChars.CrLf)
                        txtIPResult.AppendText("Longitude: " & IPResult.Longitude & ControlChars.CrLf)
                        txtIPResult.AppendText("Region: " + IPResult.Region + ControlChars.CrLf)
                        txtIPResult.AppendText("TimeZone: " + IPResult.TimeZone + ControlChars.CrLf)
                        txtIPResult.AppendText("NetSpeed: " + IPResult.NetSpeed + ControlChars.CrLf)
                        txtIPResult.AppendText("IDD Code: " + IPResult.IDDCode + ControlChars.CrLf)
                        txtIPResult.AppendText("Area Code: " + IPResult.AreaCode + ControlChars.CrLf)
                        txtIPResult.AppendText("Weather Station Code: " + IPResult.WeatherStationCode + ControlChars.CrLf)
                        txtIPResult.AppendText("Weather Station Name: " + IPResult.WeatherStationName + ControlChars.CrLf)
                        txtIPResult.AppendText("MCC: " + IPResult.MCC + ControlChars.CrLf)
                        txtIPResult.AppendText("MNC: " + IPResult.MNC + ControlChars.CrLf)
                        txtIPResult.AppendText("Mobile Brand: " + IPResult.MobileBrand + ControlChars.CrLf)
                        txtIPResult.AppendText("Elevation: " & IPResult.Elevation & ControlChars.CrLf)
                        txtIPResult.AppendText("Usage Type: " + IPResult.UsageType + ControlChars.CrLf)

                    ' Any status not listed here shows no message and leaves the output box empty.
                    Case "EMPTY_IP_ADDRESS"
                        MsgBox("IP Address cannot be blank.", , Nothing)
                    Case "INVALID_IP_ADDRESS"
                        MsgBox("Invalid IP Address.", , Nothing)
                    Case "MISSING_FILE"
                        MsgBox("Invalid Database Path.", , Nothing)
                End Select
            Else
                ' An empty box never reaches IPQuery. Text of only spaces is not empty, so it goes
                ' on to the component.
                MsgBox("IP Address cannot be blank.", , Nothing)
            End If
        Catch ex As Exception
            ' Any exception from setting the paths or querying is shown as its message text rather
            ' than ending the program.
            MsgBox(ex.Message, , Nothing)
        Finally
            IPResult = Nothing
            Component = Nothing
        End Try
    End Sub

    Private Sub hplIP2Location_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles hplIP2Location.LinkClicked
        ' Gives the web address to the shell, which opens it with the default browser.
        System.Diagnostics.Process.Start("http://www.ip2location.com")
    End Sub
End Class
