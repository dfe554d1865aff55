' Drives a Windows Forms front end for the IP2Location lookup component: the settings tab keeps a
' BIN database path and an optional license path in a two-line ip2location-config.ini beside the
' executable, and the query tab looks up one typed address or every line of a text file. Both
' query paths feed an ArrayList into Query, which fills a 21-column DataTable and binds it to
' MyGrid; binding then enables CSV, TSV and XML export. The shared flags docancel and inprogress
' connect the Cancel button, the running loop and the tab guard that keeps settings locked while a
' query runs.
Imports IP2Location
Imports System.IO 'this is for reading and validating file
Imports System.ComponentModel
Public Class Form1

 ''' <summary>
 ''' Set by the Cancel button and polled by QueryMultiple and Query; it is cleared only when
 ''' ToggleQueryStuff re-enables the query controls.
 ''' </summary>
 dim docancel as boolean = false 'wether to cancel the current query
 ''' <summary>
 ''' True while ToggleQueryStuff has the query controls hidden; AllTabs_Selecting reads it to refuse
 ''' a switch to the settings tab.
 ''' </summary>
 dim inprogress as boolean = false

 'select the IPv4 IP2Location BIN database
    Private Sub SelectBINIPv4Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectBINIPv4Button.Click
        BINIPv4FileDialog.ShowDialog()
    End Sub

 'select the license key file
    Private Sub SelectLicenseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectLicenseButton.Click
        LicenseFileDialog.ShowDialog()
    End Sub

 'select the file containing list of IPv4 IP addresses to query
    Private Sub SelectMultipleIPFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectMultipleIPFileButton.Click
        MultipleIPFileDialog.ShowDialog()
    End Sub

    'updates in the rest of the settings layout
    Private Sub BINIPv4FileDialog_FileOk(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles BINIPv4FileDialog.FileOk
        Activate() 'to get the mouse focus
        Dim strFileName = BINIPv4FileDialog.FileName
        BINFile.Text = strFileName
        ' Enabling Save/Cancel also marks the settings as unsaved, which makes AllTabs_Selecting
        ' block leaving the settings tab until one of them is pressed.
        ToggleSettingsButtons(True)
    End Sub

    'updates in the rest of the settings layout
    Private Sub LicenseFileDialog_FileOk(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles LicenseFileDialog.FileOk
        Activate() 'to get the mouse focus
        Dim strFileName = LicenseFileDialog.FileName
        LicenseFile.Text = strFileName
        ToggleSettingsButtons(True)
    End Sub

    'updates in the rest of the settings layout
    Private Sub MultipleIPFileDialog_FileOk(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles MultipleIPFileDialog.FileOk
        Activate() 'to get the mouse focus
        Dim strFileName = MultipleIPFileDialog.FileName
        ' Unlike the settings dialogs, this does not touch the Save/Cancel buttons; the
        ' TextChanged handler for MultipleIPFile enables the multiple-query button instead.
        MultipleIPFile.Text = strFileName
    End Sub

    'toggles the cancel and update settings buttons
    Private Sub ToggleSettingsButtons(enabled As Boolean)
        SaveSettingsButton.Enabled = enabled
        CancelSettingsButton.Enabled = enabled
    End Sub

    'cancel settings changes
    Private Sub CancelSettingsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelSettingsButton.Click
        ' Reloading from the ini file discards the edited paths, because LoadSettings clears both
        ' boxes before reading.
        LoadSettings()
        ToggleSettingsButtons(False)
    End Sub

    'save the changes to the config file
    Private Sub SaveSettingsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSettingsButton.Click
        ' The buttons stay enabled when saving fails, so the tab lock remains until a valid save
        ' or a cancel.
        If SaveSettings() Then ToggleSettingsButtons(False)
    End Sub

    'called when the form is being displayed
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim strVersion As String = "8.0.0"

        'Update the static strings
        Copyright.Text= "Copyright © vendor.example " & DateTime.Now.Year.ToString()
        ' The same version string feeds both this label and the about text below.
        Version.Text = "v" & strVersion

        AboutStr.Text = "IP2Location .NET Component " & vbCrLf & "Version " & strVersion
        AboutCopyright.Text = Copyright.Text

        'load the settings and display them
        LoadSettings()
        ' Passing False redirects to the settings tab silently on start-up when no BIN path is
        ' stored.
        CheckSetting(False)
    End Sub

    'toggle the query form button
    Private Sub ToggleQueryStuff(showme As Boolean)
        ' inprogress is the inverse of showme, so hiding the controls marks a query as running and
        ' showing them marks it finished.
        inprogress = Not showme
        SingleIP.ReadOnly = Not showme
        QuerySingleIPButton.Enabled = showme
        QueryMultipleIPButton.Enabled = showme
        QueryMultipleIPButton.Visible = showme
        SelectMultipleIPFileButton.Enabled = showme
        ' The Cancel button takes the place of the hidden multiple-query button while a batch
        ' runs.
        CancelMultipleQueryButton.Visible = Not showme

        'if we are showing the stuff, then we can close it
        If showme Then
            ' Clearing the flag here, at the end of a run, keeps a cancel request from leaking
            ' into the next query.
            docancel = false
        End If
    End Sub

    'checks to see if the user settings have been set
    ' if showmesg is set to true, the user will be warned when the settings are not set
    Private Sub CheckSetting(Optional ByVal showmesg As Boolean = True)
        'check to see if the binfiles have been set
        If AllTabs.SelectedIndex = 0 AndAlso BINFile.Text.Trim = "" Then
            ' Only acts when the query tab (index 0) is current and no BIN path is set; assigning
            ' SelectedIndex = 1 raises the tab events again, but with index 1 selected the
            ' condition is false, so it does not recurse.
            If showmesg Then
                MsgBox("Please key in the settings before you proceed any further.")
            End If
            AllTabs.SelectedIndex = 1 'move onto the settings form
        End If
    End Sub 'checkSetting

    'this loads the configuration of the ip2location-config.ini file from the current directory
    Private Sub LoadSettings()
        'reset
        BINFile.Text = ""
        ' Both boxes are cleared first so a missing or short config file leaves empty paths rather
        ' than stale ones.
        LicenseFile.Text = ""
        Try
            'first open the BINfile location
            Using objFile As StreamReader = New StreamReader(System.AppDomain.CurrentDomain.BaseDirectory + "ip2location-config.ini")

                'read each line
                If objFile.Peek() >= 0 Then
                    'bin
                    BINFile.Text = objFile.ReadLine
                End If
                ' The file is positional: line one is the BIN path, line two the license path; a
                ' one-line file leaves the license empty.
                If objFile.Peek() >= 0 Then
                    'license
                    LicenseFile.Text = objFile.ReadLine
                End If
            End Using

            'we have a license present
            If LicenseFile.Text.Trim <> "" Then
                ' The evaluation and purchase labels are only hidden here; nothing shown in this
                ' form makes them visible again.
                EvaluationWarning.Visible = False
                EvalStr.Visible = False
                PurchaseStr.Visible = False
                PurchaseLink.Visible = False
            End If
        Catch ex As Exception
            'no need to display error msg
        End Try
    End Sub

    'this saves the settings into the configuration file
    Private Function SaveSettings() As Boolean
        Dim objw As StreamWriter

        'see if we have the valid settings first
        if(BINFile.Text.Trim = "") then
            ' Only the BIN path is required; an empty license path is written as an empty second
            ' line.
            msgbox("Please select a valid BIN database file.")
            Return False
        end if

        'now we save the settings
        Try
            'first open the BINfile location
            objw = New StreamWriter(System.AppDomain.CurrentDomain.BaseDirectory  & "ip2location-config.ini", false)
            ' The write order must match the read order in LoadSettings: BIN path first, license
            ' second.
            objw.WriteLine(BINFile.Text)
            objw.WriteLine(LicenseFile.Text)

            'close up
            objw.Close()
            ' Reloading after the write updates the evaluation labels to match the license just
            ' saved.
            MsgBox("Settings saved successfully.")

            'and now, reload the settings
            LoadSettings()
            ' True tells SaveSettingsButton_Click to disable Save/Cancel and so release the tab
            ' lock.
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    'called when a tab has been selected
    Private Sub AllTabs_Selected(sender As Object, e As System.Windows.Forms.TabControlEventArgs) Handles AllTabs.Selected
        CheckSetting()
    End Sub

    Private Sub AllTabs_Selecting(sender As Object, e As System.Windows.Forms.TabControlCancelEventArgs) Handles AllTabs.Selecting
        'this will prevent from going to the query tab if the user settings are changed but not saved
        If SaveSettingsButton.Enabled And e.TabPageIndex<>1 Then
            e.Cancel = True
            MsgBox("Please either save or cancel changes before you proceed further.")
        elseif inprogress and e.TabPageIndex =1 then
            e.Cancel = true
            MsgBox("Please wait till queries are done before modifying your settings.")
        end if
    End Sub

    'this queries a single ipaddress
    Private Sub QuerySingleIPButton_Click(sender As System.Object, e As System.EventArgs) Handles QuerySingleIPButton.Click
        QuerySingle(SingleIP.Text)
    End Sub

    'query a file
    Private Sub QueryMultipleIPButton_Click(sender As System.Object, e As System.EventArgs) Handles QueryMultipleIPButton.Click
        QueryMultiple(MultipleIPFile.Text)
    End Sub

    Private Sub CancelMultipleQueryButton_Click(sender As Object, e As System.EventArgs) Handles CancelMultipleQueryButton.Click
        docancel = true
    End Sub

    'this queries a single ipaddress
    Private Sub QuerySingle(ByVal strIPAddress as string)
        ' A single address is wrapped in a one-item list so it takes the same Query path as a file
        ' of addresses.
        dim myarr as ArrayList = New ArrayList()
        myarr.Add(strIPAddress)
        Query(myarr)
    End sub

    'this queries a multiple ipaddress
    Private Sub QueryMultiple(ByVal myfile as string)
        dim myarr as ArrayList = New ArrayList()

        ' Controls are hidden before reading so the Finally below always restores them, whether
        ' the read succeeds, throws, or the loop exits early on cancel.
        ToggleQueryStuff(False)
        Try
            Using sr As StreamReader = New StreamReader(myfile)
                Do While sr.Peek() >= 0
                    ' Each line, blank ones included, becomes one entry; Query turns blank entries
                    ' into "IP Address cannot be blank." rows.
                    myarr.Add(sr.ReadLine())
                    if docancel then
                        ' Exit Sub still runs the Using disposal and the Finally, so the reader is
                        ' closed and the controls come back.
                        exit sub 'we cancel this thing 
                    end if
                Loop
            End Using
            ' Query runs only after the whole file has been read into memory.
            Query(myarr)
        Catch e As Exception
            MsgBox(e.Message)
        Finally
            ToggleQueryStuff(True)
        End Try
    End Sub

    Private Sub Query(ByVal arrIPAddress as ArrayList)
        'we declare all the data structures used
        Dim objData as IPResult = New IPResult
        Dim objResult As String
        Dim myi as integer
        Dim mydt as datatable
        Dim myl as integer
        Dim objLoc as IP2Location.Component

        ' Indexes 0 to 2 match the EMPTY_IP_ADDRESS, INVALID_IP_ADDRESS and MISSING_FILE statuses
        ' handled below.
        Dim strErr() As String = {"IP Address cannot be blank.", "Invalid IP Address.", "Invalid Database Path."}
        ' These 21 names define the column order, and every Rows.Add call below must pass exactly
        ' 21 values in the same order.
        Dim strParam() As String = {"IP", _
                                    "Country_Code", _
                                    "Country_Name", _
                                    "Region_Name", _
                                    "City_Name", _
                                    "Postcode", _
                                    "Latitude", _
                                    "Longitude", _
                                    "Time_Zone", _
                                    "Area_Code", _
                                    "IDD_Code", _
                                    "Domain", _
                                    "ISP", _
                                    "Net_Speed", _
                                    "Weather_Station_Code", _
                                    "Weather_Station_Name", _
                                    "MCC", _
                                    "MNC", _
                                    "Mobile_Brand", _
                                    "Elevation", _
                                    "Usage_Type"}

        objLoc = New IP2Location.Component
        mydt = New DataTable("IP2Location")
        myl = arrIPAddress.Count
        myi = 0

        ' Clearing the source raises DataSourceChanged, which disables the export buttons while
        ' the new table is built.
        MyGrid.DataSource = Nothing

        'add the field names
        Dim item As String
        For Each item In strParam
            mydt.Columns.Add(item, GetType(String))
        Next

        Try
            ' Paths are read straight from the text boxes, so they reflect the saved settings as
            ' long as the tab lock holds.
            objLoc.IPDatabasePath = BINFile.Text
            objLoc.IPLicensePath = LicenseFile.Text

            For Each strIPAddress as string in arrIPAddress
                ' Checked before each address; a cancel stops the loop, but the Finally still
                ' binds the rows gathered so far.
                If docancel Then
                    Exit Sub 'we did cancel it
                End If

                'just degrade gracefully if the IP is empty
                If strIPAddress<>"" Then
                    ' Any status other than the four handled below adds no row, so the grid can
                    ' hold fewer rows than input addresses.
                    objData = objLoc.IPQuery(strIPAddress)
                    objResult = objData.Status

                    If objResult = "OK" Then
                        ' The columns are typed String, so numeric results such as latitude and
                        ' elevation are stored as text.
                        mydt.Rows.Add(objData.IPAddress, objData.CountryShort, objData.CountryLong, objData.Region, objData.City, _
                                    objData.ZipCode, objData.Latitude, objData.Longitude, _
                                    objData.TimeZone, objData.AreaCode, objData.IDDCode, objData.DomainName, _
                                    objData.InternetServiceProvider, objData.NetSpeed, _
                                    objData.WeatherStationCode, objData.WeatherStationName, objData.MCC, objData.MNC, objData.MobileBrand, objData.Elevation, objData.UsageType)
                    ElseIf objResult = "EMPTY_IP_ADDRESS" Then
                        mydt.Rows.Add(strIPAddress, strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0))
                    ElseIf objResult = "INVALID_IP_ADDRESS" Then
                        mydt.Rows.Add(strIPAddress, strErr(1), strErr(1), strErr(1), strErr(1), strErr(1), strErr(1), strErr(1), strErr(1), strErr(1), strErr(1), strErr(1), strErr(1), strErr(1), strErr(1), strErr(1), strErr(1), strErr(1), strErr(1), strErr(1), strErr(1))
                    ElseIf objResult = "MISSING_FILE" Then
                        mydt.Rows.Add(strIPAddress, strErr(2), strErr(2), strErr(2), strErr(2), strErr(2), strErr(2), strErr(2), strErr(2), strErr(2), strErr(2), strErr(2), strErr(2), strErr(2), strErr(2), strErr(2), strErr(2), strErr(2), strErr(2), strErr(2), strErr(2))
                    End If
                Else
                    ' Empty entries are never sent to the component; they get the same
                    ' blank-address message as an EMPTY_IP_ADDRESS status.
                    mydt.Rows.Add(strIPAddress, strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0), strErr(0))
                end if

                myi += 1
                ' The counter grows by one for every entry, including blank ones; for example, the
                ' 3rd of 7 shows "3 of 7 done (42.86%)". myl cannot be zero here because the loop
                ' body only runs when the list has items.
                MyProgress.Text = cstr(myi) & " of " & cstr(myl) & " done (" & cstr(math.Round((myi/myl)*100, 2)) & "%)"
                ' Pumping messages keeps the grid and progress label live and lets a Cancel click
                ' set docancel before the next iteration.
                Application.DoEvents()
            Next
        Catch ex As Exception
            ' An exception ends the whole batch; a single row holding the message in every column
            ' is appended after any rows already added.
            mydt.Rows.Add(ex.Message, ex.Message, ex.Message, ex.Message, ex.Message, ex.Message, ex.Message, ex.Message, ex.Message, ex.Message, ex.Message, ex.Message, ex.Message, ex.Message, ex.Message, ex.Message, ex.Message, ex.Message, ex.Message, ex.Message, ex.Message)
        Finally
            'release the IP2Location object
            objData = Nothing
            objLoc = Nothing
            ' Binding happens in Finally, so results appear after success, cancel or error, and
            ' DataSourceChanged then decides whether export is allowed.
            MyGrid.DataSource = mydt
        End Try
    End Sub

    Private Sub SingleIP_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles SingleIP.KeyDown
        if e.KeyCode = Keys.Return then 'allow the user to press Enter Key
            ' PerformClick raises Click only while the button is enabled, so Enter does nothing
            ' during a running query.
            QuerySingleIPButton.PerformClick()
        end if
    End Sub

    'changes when the multiple IP filename changes
    Private Sub MultipleIPFile_TextChanged(sender As Object, e As System.EventArgs) Handles MultipleIPFile.TextChanged
        ' Whitespace-only paths count as empty, so the multiple-query button stays disabled.
        if MultipleIPFile.Text.Trim <> "" then
            QueryMultipleIPButton.Enabled = True
        else
            QueryMultipleIPButton.Enabled = False
        end if
    End Sub

    Private Sub SaveCSVButton_Click(sender As Object, e As System.EventArgs) Handles SaveCSVButton.Click
        SaveAsCSVDialog.ShowDialog()
    End Sub

    Private Sub SaveTabButton_Click(sender As Object, e As System.EventArgs) Handles SaveTabButton.Click
        SaveAsTabDialog.ShowDialog()
    End Sub

    Private Sub SaveXMLButton_Click(sender As Object, e As System.EventArgs) Handles SaveXMLButton.Click
        SaveAsXMLDialog.ShowDialog()
    End Sub

    Private Sub SaveAsCSVDialog_FileOk(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles SaveAsCSVDialog.FileOk
        Activate() 'to get the mouse focus
        Dim myfile = SaveAsCSVDialog.FileName

        Dim stringData = New System.Text.StringBuilder
        dim columns = MyGrid.Columns.Cast(Of DataGridViewColumn)()
        ' The header row quotes every column name and doubles any embedded quote, e.g. a"b becomes
        ' "a""b", so commas inside values do not split fields.
        stringData.AppendLine(String.Join(",", _
                                            columns.Select( _
                                                Function(column) _
                                                    """" & Convert.ToString(column.HeaderText).Replace("""", """""") & """" _
                                                ). _
                                            ToArray))

        ' Cell values go through Convert.ToString, so a null cell is written as an empty quoted
        ' field.
        for each row as DataGridViewRow in MyGrid.rows
            dim cells = row.Cells.Cast(Of DataGridViewCell)()
            stringData.AppendLine(String.Join(",",
                cells.Select(Function(cell) _
                    """" & Convert.ToString(cell.Value).Replace("""", """""") & """" _
                ).
                ToArray))
        next

        Dim objw As StreamWriter

        Try
            ' False means overwrite: an existing file at the chosen path is replaced, not appended
            ' to.
            objw = New StreamWriter(myfile, false)
            objw.Write(stringData.tostring())

            'close up
            objw.Close()
            MsgBox("CSV file saved successfully.")
        Catch ex As Exception
            MsgBox(ex.Message) 
        End Try
    End Sub

    Private Sub SaveAsTabDialog_FileOk(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles SaveAsTabDialog.FileOk
        Activate() 'to get the mouse focus
        Dim myfile = SaveAsTabDialog.FileName

        Dim stringData = New System.Text.StringBuilder
        dim columns = MyGrid.Columns.Cast(Of DataGridViewColumn)()
        ' Tab-separated output does no quoting or escaping, so a tab or line break inside a value
        ' would shift the columns.
        stringData.AppendLine(String.Join(vbtab, _
                                            columns.Select( _
                                                Function(column) _
                                                    Convert.ToString(column.HeaderText) _
                                                ). _
                                            ToArray))

        for each row as DataGridViewRow in MyGrid.rows
            dim cells = row.Cells.Cast(Of DataGridViewCell)()
            stringData.AppendLine(String.Join(vbtab,
                cells.Select(Function(cell) _
                    Convert.ToString(cell.Value) _
                ).
                ToArray))
        next

        Dim objw As StreamWriter

        Try
            objw = New StreamWriter(myfile, false)
            objw.Write(stringData.tostring())

            'close up
            objw.Close()
            MsgBox("TSV file saved successfully.")
        Catch ex As Exception
            MsgBox(ex.Message) 
        End Try
    End Sub

    Private Sub SaveAsXMLDialog_FileOk(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles SaveAsXMLDialog.FileOk
        Activate() 'to get the mouse focus
        Dim myfile = SaveAsXMLDialog.FileName

        Try
            ' The grid is only ever bound to the DataTable built in Query, so the cast matches
            ' what this form sets.
            dim mydt as DataTable = CType(MyGrid.DataSource, DataTable)
            mydt.AcceptChanges()
            ' IgnoreSchema writes just the rows, with the table name IP2Location as the element
            ' for each row.
            mydt.WriteXml(myfile, XmlWriteMode.IgnoreSchema, false)
        Catch ex As Exception
            MsgBox(ex.Message) 
        End Try
    End Sub

    'when the datasource changes
    Private Sub MyGrid_DataSourceChanged(sender As Object, e As System.EventArgs) Handles MyGrid.DataSourceChanged
        ' Export stays disabled for a cleared grid and for a query that produced no rows.
        if(IsNothing(MyGrid.DataSource) = False andalso MyGrid.RowCount > 0) then
            SaveCSVButton.Enabled = True
            SaveXMLButton.Enabled = True
            SaveTabButton.Enabled = True
        else
            SaveCSVButton.Enabled = False
            SaveXMLButton.Enabled = False
            SaveTabButton.Enabled = False
        end if
    End Sub

    Private Sub EmailLink_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles EmailLink.LinkClicked
        ' The shell opens the default mail handler for the mailto address built from the label
        ' text.
        Process.Start("mailto://" & EmailLink.Text)
    End Sub

    Private Sub WebsiteLink_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles WebsiteLink.LinkClicked
        ' The label text itself is handed to the shell, so it must stay a valid address that a
        ' browser can open.
        Process.Start(WebsiteLink.Text)
    End Sub

    Private Sub PurchaseLink_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles PurchaseLink.LinkClicked
        Process.Start(PurchaseLink.Text)
    End Sub
End Class
