<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.AllTabs = New System.Windows.Forms.TabControl()
        Me.QueryTab = New System.Windows.Forms.TabPage()
        Me.EvalStr = New System.Windows.Forms.Label()
        Me.MyProgress = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.CancelMultipleQueryButton = New System.Windows.Forms.Button()
        Me.SelectMultipleIPFileButton = New System.Windows.Forms.Button()
        Me.QueryMultipleIPButton = New System.Windows.Forms.Button()
        Me.MultipleIPFile = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.QuerySingleIPButton = New System.Windows.Forms.Button()
        Me.SingleIP = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SaveXMLButton = New System.Windows.Forms.Button()
        Me.SaveTabButton = New System.Windows.Forms.Button()
        Me.SaveCSVButton = New System.Windows.Forms.Button()
        Me.MyGrid = New System.Windows.Forms.DataGridView()
        Me.SettingsTab = New System.Windows.Forms.TabPage()
        Me.CancelSettingsButton = New System.Windows.Forms.Button()
        Me.SaveSettingsButton = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PurchaseLink = New System.Windows.Forms.LinkLabel()
        Me.PurchaseStr = New System.Windows.Forms.Label()
        Me.SelectLicenseButton = New System.Windows.Forms.Button()
        Me.EvaluationWarning = New System.Windows.Forms.Label()
        Me.LicenseFile = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.SelectBINIPv4Button = New System.Windows.Forms.Button()
        Me.BINFile = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.AboutTab = New System.Windows.Forms.TabPage()
        Me.WebsiteLink = New System.Windows.Forms.LinkLabel()
        Me.EmailLink = New System.Windows.Forms.LinkLabel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.AboutCopyright = New System.Windows.Forms.Label()
        Me.AboutStr = New System.Windows.Forms.Label()
        Me.Version = New System.Windows.Forms.Label()
        Me.Copyright = New System.Windows.Forms.Label()
        Me.BINIPv4FileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.LicenseFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.BINIPv6FileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.MultipleIPFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SaveAsCSVDialog = New System.Windows.Forms.SaveFileDialog()
        Me.SaveAsTabDialog = New System.Windows.Forms.SaveFileDialog()
        Me.SaveAsXMLDialog = New System.Windows.Forms.SaveFileDialog()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.AllTabs.SuspendLayout()
        Me.QueryTab.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.MyGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SettingsTab.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.AboutTab.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AllTabs
        '
        Me.AllTabs.Controls.Add(Me.QueryTab)
        Me.AllTabs.Controls.Add(Me.SettingsTab)
        Me.AllTabs.Controls.Add(Me.AboutTab)
        Me.AllTabs.Location = New System.Drawing.Point(0, 113)
        Me.AllTabs.Margin = New System.Windows.Forms.Padding(0)
        Me.AllTabs.Name = "AllTabs"
        Me.AllTabs.SelectedIndex = 0
        Me.AllTabs.Size = New System.Drawing.Size(932, 550)
        Me.AllTabs.TabIndex = 1
        '
        'QueryTab
        '
        Me.QueryTab.Controls.Add(Me.EvalStr)
        Me.QueryTab.Controls.Add(Me.MyProgress)
        Me.QueryTab.Controls.Add(Me.Label9)
        Me.QueryTab.Controls.Add(Me.GroupBox4)
        Me.QueryTab.Controls.Add(Me.GroupBox3)
        Me.QueryTab.Controls.Add(Me.SaveXMLButton)
        Me.QueryTab.Controls.Add(Me.SaveTabButton)
        Me.QueryTab.Controls.Add(Me.SaveCSVButton)
        Me.QueryTab.Controls.Add(Me.MyGrid)
        Me.QueryTab.Location = New System.Drawing.Point(4, 22)
        Me.QueryTab.Margin = New System.Windows.Forms.Padding(0)
        Me.QueryTab.Name = "QueryTab"
        Me.QueryTab.Size = New System.Drawing.Size(924, 524)
        Me.QueryTab.TabIndex = 0
        Me.QueryTab.Text = "Query IP"
        Me.QueryTab.UseVisualStyleBackColor = True
        '
        'EvalStr
        '
        Me.EvalStr.AutoSize = True
        Me.EvalStr.ForeColor = System.Drawing.Color.Red
        Me.EvalStr.Location = New System.Drawing.Point(334, 495)
        Me.EvalStr.Name = "EvalStr"
        Me.EvalStr.Size = New System.Drawing.Size(86, 13)
        Me.EvalStr.TabIndex = 8
        Me.EvalStr.Text = "Evaluation mode"
        Me.EvalStr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MyProgress
        '
        Me.MyProgress.AutoSize = True
        Me.MyProgress.Location = New System.Drawing.Point(8, 495)
        Me.MyProgress.Name = "MyProgress"
        Me.MyProgress.Size = New System.Drawing.Size(0, 13)
        Me.MyProgress.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(438, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "- OR -"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CancelMultipleQueryButton)
        Me.GroupBox4.Controls.Add(Me.SelectMultipleIPFileButton)
        Me.GroupBox4.Controls.Add(Me.QueryMultipleIPButton)
        Me.GroupBox4.Controls.Add(Me.MultipleIPFile)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Location = New System.Drawing.Point(489, 13)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(420, 62)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Query Multiple IP Addresses"
        '
        'CancelMultipleQueryButton
        '
        Me.CancelMultipleQueryButton.Location = New System.Drawing.Point(318, 28)
        Me.CancelMultipleQueryButton.Name = "CancelMultipleQueryButton"
        Me.CancelMultipleQueryButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelMultipleQueryButton.TabIndex = 5
        Me.CancelMultipleQueryButton.Text = "Cancel"
        Me.CancelMultipleQueryButton.UseVisualStyleBackColor = True
        Me.CancelMultipleQueryButton.Visible = False
        '
        'SelectMultipleIPFileButton
        '
        Me.SelectMultipleIPFileButton.Location = New System.Drawing.Point(286, 28)
        Me.SelectMultipleIPFileButton.Name = "SelectMultipleIPFileButton"
        Me.SelectMultipleIPFileButton.Size = New System.Drawing.Size(26, 23)
        Me.SelectMultipleIPFileButton.TabIndex = 4
        Me.SelectMultipleIPFileButton.Text = "..."
        Me.SelectMultipleIPFileButton.UseVisualStyleBackColor = True
        '
        'QueryMultipleIPButton
        '
        Me.QueryMultipleIPButton.Enabled = False
        Me.QueryMultipleIPButton.Location = New System.Drawing.Point(318, 28)
        Me.QueryMultipleIPButton.Name = "QueryMultipleIPButton"
        Me.QueryMultipleIPButton.Size = New System.Drawing.Size(75, 23)
        Me.QueryMultipleIPButton.TabIndex = 3
        Me.QueryMultipleIPButton.Text = "Query"
        Me.QueryMultipleIPButton.UseVisualStyleBackColor = True
        '
        'MultipleIPFile
        '
        Me.MultipleIPFile.Location = New System.Drawing.Point(62, 30)
        Me.MultipleIPFile.Name = "MultipleIPFile"
        Me.MultipleIPFile.ReadOnly = True
        Me.MultipleIPFile.Size = New System.Drawing.Size(218, 20)
        Me.MultipleIPFile.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Input File"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.QuerySingleIPButton)
        Me.GroupBox3.Controls.Add(Me.SingleIP)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Location = New System.Drawing.Point(20, 13)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(396, 62)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Query Single IP Address"
        '
        'QuerySingleIPButton
        '
        Me.QuerySingleIPButton.Location = New System.Drawing.Point(295, 27)
        Me.QuerySingleIPButton.Name = "QuerySingleIPButton"
        Me.QuerySingleIPButton.Size = New System.Drawing.Size(75, 23)
        Me.QuerySingleIPButton.TabIndex = 2
        Me.QuerySingleIPButton.Text = "Query"
        Me.QuerySingleIPButton.UseVisualStyleBackColor = True
        '
        'SingleIP
        '
        Me.SingleIP.Location = New System.Drawing.Point(71, 29)
        Me.SingleIP.Name = "SingleIP"
        Me.SingleIP.Size = New System.Drawing.Size(218, 20)
        Me.SingleIP.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "IP Address"
        '
        'SaveXMLButton
        '
        Me.SaveXMLButton.Enabled = False
        Me.SaveXMLButton.Location = New System.Drawing.Point(761, 485)
        Me.SaveXMLButton.Name = "SaveXMLButton"
        Me.SaveXMLButton.Size = New System.Drawing.Size(160, 33)
        Me.SaveXMLButton.TabIndex = 3
        Me.SaveXMLButton.Text = "Save as XML file"
        Me.SaveXMLButton.UseVisualStyleBackColor = True
        '
        'SaveTabButton
        '
        Me.SaveTabButton.Enabled = False
        Me.SaveTabButton.Location = New System.Drawing.Point(595, 485)
        Me.SaveTabButton.Name = "SaveTabButton"
        Me.SaveTabButton.Size = New System.Drawing.Size(160, 33)
        Me.SaveTabButton.TabIndex = 2
        Me.SaveTabButton.Text = "Save as TSV file"
        Me.SaveTabButton.UseVisualStyleBackColor = True
        '
        'SaveCSVButton
        '
        Me.SaveCSVButton.Enabled = False
        Me.SaveCSVButton.Location = New System.Drawing.Point(429, 485)
        Me.SaveCSVButton.Name = "SaveCSVButton"
        Me.SaveCSVButton.Size = New System.Drawing.Size(160, 33)
        Me.SaveCSVButton.TabIndex = 1
        Me.SaveCSVButton.Text = "Save as CSV file"
        Me.SaveCSVButton.UseVisualStyleBackColor = True
        '
        'MyGrid
        '
        Me.MyGrid.AllowUserToAddRows = False
        Me.MyGrid.AllowUserToDeleteRows = False
        Me.MyGrid.AllowUserToOrderColumns = True
        Me.MyGrid.AllowUserToResizeRows = False
        Me.MyGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.MyGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.MyGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.MyGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MyGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.MyGrid.Location = New System.Drawing.Point(0, 87)
        Me.MyGrid.Margin = New System.Windows.Forms.Padding(0)
        Me.MyGrid.MultiSelect = False
        Me.MyGrid.Name = "MyGrid"
        Me.MyGrid.ReadOnly = True
        Me.MyGrid.ShowCellErrors = False
        Me.MyGrid.ShowCellToolTips = False
        Me.MyGrid.ShowEditingIcon = False
        Me.MyGrid.ShowRowErrors = False
        Me.MyGrid.Size = New System.Drawing.Size(924, 395)
        Me.MyGrid.TabIndex = 0
        '
        'SettingsTab
        '
        Me.SettingsTab.Controls.Add(Me.CancelSettingsButton)
        Me.SettingsTab.Controls.Add(Me.SaveSettingsButton)
        Me.SettingsTab.Controls.Add(Me.GroupBox2)
        Me.SettingsTab.Controls.Add(Me.GroupBox1)
        Me.SettingsTab.Controls.Add(Me.Label5)
        Me.SettingsTab.Location = New System.Drawing.Point(4, 22)
        Me.SettingsTab.Name = "SettingsTab"
        Me.SettingsTab.Padding = New System.Windows.Forms.Padding(3)
        Me.SettingsTab.Size = New System.Drawing.Size(924, 524)
        Me.SettingsTab.TabIndex = 1
        Me.SettingsTab.Text = "Settings"
        Me.SettingsTab.UseVisualStyleBackColor = True
        '
        'CancelSettingsButton
        '
        Me.CancelSettingsButton.Enabled = False
        Me.CancelSettingsButton.Location = New System.Drawing.Point(478, 463)
        Me.CancelSettingsButton.Name = "CancelSettingsButton"
        Me.CancelSettingsButton.Size = New System.Drawing.Size(160, 33)
        Me.CancelSettingsButton.TabIndex = 4
        Me.CancelSettingsButton.Text = "Cancel"
        Me.CancelSettingsButton.UseVisualStyleBackColor = True
        '
        'SaveSettingsButton
        '
        Me.SaveSettingsButton.Enabled = False
        Me.SaveSettingsButton.Location = New System.Drawing.Point(307, 463)
        Me.SaveSettingsButton.Name = "SaveSettingsButton"
        Me.SaveSettingsButton.Size = New System.Drawing.Size(160, 33)
        Me.SaveSettingsButton.TabIndex = 3
        Me.SaveSettingsButton.Text = "Save"
        Me.SaveSettingsButton.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PurchaseLink)
        Me.GroupBox2.Controls.Add(Me.PurchaseStr)
        Me.GroupBox2.Controls.Add(Me.SelectLicenseButton)
        Me.GroupBox2.Controls.Add(Me.EvaluationWarning)
        Me.GroupBox2.Controls.Add(Me.LicenseFile)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Location = New System.Drawing.Point(27, 278)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(866, 131)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Registration"
        '
        'PurchaseLink
        '
        Me.PurchaseLink.AutoSize = True
        Me.PurchaseLink.Location = New System.Drawing.Point(300, 104)
        Me.PurchaseLink.Name = "PurchaseLink"
        Me.PurchaseLink.Size = New System.Drawing.Size(278, 13)
        Me.PurchaseLink.TabIndex = 5
        Me.PurchaseLink.TabStop = True
        Me.PurchaseLink.Text = "http://www.vendor.example/software/dot-net-component"
        '
        'PurchaseStr
        '
        Me.PurchaseStr.AutoSize = True
        Me.PurchaseStr.ForeColor = System.Drawing.Color.Red
        Me.PurchaseStr.Location = New System.Drawing.Point(193, 104)
        Me.PurchaseStr.Name = "PurchaseStr"
        Me.PurchaseStr.Size = New System.Drawing.Size(109, 13)
        Me.PurchaseStr.TabIndex = 4
        Me.PurchaseStr.Text = "Purchase a license at"
        '
        'SelectLicenseButton
        '
        Me.SelectLicenseButton.Location = New System.Drawing.Point(744, 57)
        Me.SelectLicenseButton.Name = "SelectLicenseButton"
        Me.SelectLicenseButton.Size = New System.Drawing.Size(26, 23)
        Me.SelectLicenseButton.TabIndex = 3
        Me.SelectLicenseButton.Text = "..."
        Me.SelectLicenseButton.UseVisualStyleBackColor = True
        '
        'EvaluationWarning
        '
        Me.EvaluationWarning.AutoSize = True
        Me.EvaluationWarning.ForeColor = System.Drawing.Color.Red
        Me.EvaluationWarning.Location = New System.Drawing.Point(193, 86)
        Me.EvaluationWarning.Name = "EvaluationWarning"
        Me.EvaluationWarning.Size = New System.Drawing.Size(389, 13)
        Me.EvaluationWarning.TabIndex = 2
        Me.EvaluationWarning.Text = "If you don't select a valid license key file, this program will run in evaluation" & _
    " mode."
        '
        'LicenseFile
        '
        Me.LicenseFile.Location = New System.Drawing.Point(192, 59)
        Me.LicenseFile.Name = "LicenseFile"
        Me.LicenseFile.ReadOnly = True
        Me.LicenseFile.Size = New System.Drawing.Size(545, 20)
        Me.LicenseFile.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(57, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(129, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Selected License Key File"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.SelectBINIPv4Button)
        Me.GroupBox1.Controls.Add(Me.BINFile)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(27, 90)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(866, 127)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "BIN database"
        '
        'SelectBINIPv4Button
        '
        Me.SelectBINIPv4Button.Location = New System.Drawing.Point(744, 55)
        Me.SelectBINIPv4Button.Name = "SelectBINIPv4Button"
        Me.SelectBINIPv4Button.Size = New System.Drawing.Size(26, 23)
        Me.SelectBINIPv4Button.TabIndex = 2
        Me.SelectBINIPv4Button.Text = "..."
        Me.SelectBINIPv4Button.UseVisualStyleBackColor = True
        '
        'BINFile
        '
        Me.BINFile.Location = New System.Drawing.Point(192, 55)
        Me.BINFile.Name = "BINFile"
        Me.BINFile.ReadOnly = True
        Me.BINFile.Size = New System.Drawing.Size(545, 20)
        Me.BINFile.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(57, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Selected BIN File"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(20, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(153, 41)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Settings"
        '
        'AboutTab
        '
        Me.AboutTab.Controls.Add(Me.WebsiteLink)
        Me.AboutTab.Controls.Add(Me.EmailLink)
        Me.AboutTab.Controls.Add(Me.PictureBox2)
        Me.AboutTab.Controls.Add(Me.AboutCopyright)
        Me.AboutTab.Controls.Add(Me.AboutStr)
        Me.AboutTab.Location = New System.Drawing.Point(4, 22)
        Me.AboutTab.Name = "AboutTab"
        Me.AboutTab.Padding = New System.Windows.Forms.Padding(3)
        Me.AboutTab.Size = New System.Drawing.Size(924, 524)
        Me.AboutTab.TabIndex = 2
        Me.AboutTab.Text = "About"
        Me.AboutTab.UseVisualStyleBackColor = True
        '
        'WebsiteLink
        '
        Me.WebsiteLink.AutoSize = True
        Me.WebsiteLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WebsiteLink.Location = New System.Drawing.Point(339, 276)
        Me.WebsiteLink.Name = "WebsiteLink"
        Me.WebsiteLink.Size = New System.Drawing.Size(267, 25)
        Me.WebsiteLink.TabIndex = 4
        Me.WebsiteLink.TabStop = True
        Me.WebsiteLink.Text = "http://www.vendor.example"
        '
        'EmailLink
        '
        Me.EmailLink.AutoSize = True
        Me.EmailLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailLink.Location = New System.Drawing.Point(339, 239)
        Me.EmailLink.Name = "EmailLink"
        Me.EmailLink.Size = New System.Drawing.Size(234, 25)
        Me.EmailLink.TabIndex = 3
        Me.EmailLink.TabStop = True
        Me.EmailLink.Text = "sales@vendor.example"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.ip2location_app_logo_128
        Me.PictureBox2.Location = New System.Drawing.Point(127, 97)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(128, 128)
        Me.PictureBox2.TabIndex = 2
        Me.PictureBox2.TabStop = False
        '
        'AboutCopyright
        '
        Me.AboutCopyright.AutoSize = True
        Me.AboutCopyright.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AboutCopyright.Location = New System.Drawing.Point(339, 200)
        Me.AboutCopyright.Name = "AboutCopyright"
        Me.AboutCopyright.Size = New System.Drawing.Size(0, 25)
        Me.AboutCopyright.TabIndex = 1
        '
        'AboutStr
        '
        Me.AboutStr.AutoSize = True
        Me.AboutStr.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AboutStr.Location = New System.Drawing.Point(339, 97)
        Me.AboutStr.Name = "AboutStr"
        Me.AboutStr.Size = New System.Drawing.Size(0, 25)
        Me.AboutStr.TabIndex = 0
        '
        'Version
        '
        Me.Version.AutoSize = True
        Me.Version.Location = New System.Drawing.Point(891, 666)
        Me.Version.Name = "Version"
        Me.Version.Size = New System.Drawing.Size(0, 13)
        Me.Version.TabIndex = 2
        '
        'Copyright
        '
        Me.Copyright.AutoSize = True
        Me.Copyright.Location = New System.Drawing.Point(1, 666)
        Me.Copyright.Name = "Copyright"
        Me.Copyright.Size = New System.Drawing.Size(0, 13)
        Me.Copyright.TabIndex = 3
        '
        'BINIPv4FileDialog
        '
        Me.BINIPv4FileDialog.Filter = "BIN database files|*.BIN"
        Me.BINIPv4FileDialog.Title = "Select IP2Location IPv4 BIN database"
        '
        'LicenseFileDialog
        '
        Me.LicenseFileDialog.FileName = "license.key"
        Me.LicenseFileDialog.Filter = "License key file|license.key"
        Me.LicenseFileDialog.Title = "Select license key"
        '
        'BINIPv6FileDialog
        '
        Me.BINIPv6FileDialog.Filter = "BIN database files|*.BIN"
        Me.BINIPv6FileDialog.Title = "Select IP2Location IPv6 BIN database"
        '
        'MultipleIPFileDialog
        '
        Me.MultipleIPFileDialog.Title = "Select IP address file"
        '
        'SaveAsCSVDialog
        '
        Me.SaveAsCSVDialog.Filter = "CSV files|*.csv"
        Me.SaveAsCSVDialog.Title = "Export to CSV file"
        '
        'SaveAsTabDialog
        '
        Me.SaveAsTabDialog.Filter = "TSV files|*.tsv"
        Me.SaveAsTabDialog.Title = "Export to TSV file"
        '
        'SaveAsXMLDialog
        '
        Me.SaveAsXMLDialog.Filter = "XML files|*.xml"
        Me.SaveAsXMLDialog.Title = "Export to XML file"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PictureBox1.Image = My.Resources.Resources.banner_desktop_app
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(932, 107)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(932, 688)
        Me.Controls.Add(Me.Copyright)
        Me.Controls.Add(Me.Version)
        Me.Controls.Add(Me.AllTabs)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IP2Location .NET Component"
        Me.AllTabs.ResumeLayout(False)
        Me.QueryTab.ResumeLayout(False)
        Me.QueryTab.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.MyGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SettingsTab.ResumeLayout(False)
        Me.SettingsTab.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.AboutTab.ResumeLayout(False)
        Me.AboutTab.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents AllTabs As System.Windows.Forms.TabControl
    Friend WithEvents QueryTab As System.Windows.Forms.TabPage
    Friend WithEvents SettingsTab As System.Windows.Forms.TabPage
    Friend WithEvents Version As System.Windows.Forms.Label
    Friend WithEvents Copyright As System.Windows.Forms.Label
    Friend WithEvents AboutTab As System.Windows.Forms.TabPage
    Friend WithEvents MyGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SaveXMLButton As System.Windows.Forms.Button
    Friend WithEvents SaveTabButton As System.Windows.Forms.Button
    Friend WithEvents SaveCSVButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LicenseFile As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BINFile As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BINIPv4FileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents EvaluationWarning As System.Windows.Forms.Label
    Friend WithEvents SaveSettingsButton As System.Windows.Forms.Button
    Friend WithEvents SelectLicenseButton As System.Windows.Forms.Button
    Friend WithEvents SelectBINIPv4Button As System.Windows.Forms.Button
    Friend WithEvents BINIPv6FileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CancelSettingsButton As System.Windows.Forms.Button
    Friend WithEvents LicenseFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents SingleIP As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents QuerySingleIPButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents QueryMultipleIPButton As System.Windows.Forms.Button
    Friend WithEvents MultipleIPFile As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents SelectMultipleIPFileButton As System.Windows.Forms.Button
    Friend WithEvents MultipleIPFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MyProgress As System.Windows.Forms.Label
    Friend WithEvents CancelMultipleQueryButton As System.Windows.Forms.Button
    Friend WithEvents SaveAsCSVDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents SaveAsTabDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents SaveAsXMLDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents EvalStr As System.Windows.Forms.Label
    Friend WithEvents AboutStr As System.Windows.Forms.Label
    Friend WithEvents AboutCopyright As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents EmailLink As System.Windows.Forms.LinkLabel
    Friend WithEvents WebsiteLink As System.Windows.Forms.LinkLabel
    Friend WithEvents PurchaseStr As System.Windows.Forms.Label
    Friend WithEvents PurchaseLink As System.Windows.Forms.LinkLabel

End Class
