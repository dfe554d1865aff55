Partial Class frmMain
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblIPAddress As System.Windows.Forms.Label
    Friend WithEvents btnQuery As System.Windows.Forms.Button
    Friend WithEvents txtIPAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtIPResult As System.Windows.Forms.TextBox
    Friend WithEvents hplIP2Location As System.Windows.Forms.LinkLabel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblIPAddress = New System.Windows.Forms.Label()
        Me.btnQuery = New System.Windows.Forms.Button()
        Me.txtIPAddress = New System.Windows.Forms.TextBox()
        Me.txtIPResult = New System.Windows.Forms.TextBox()
        Me.hplIP2Location = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        ' 
        ' lblIPAddress
        ' 
        Me.lblIPAddress.Location = New System.Drawing.Point(8, 8)
        Me.lblIPAddress.Name = "lblIPAddress"
        Me.lblIPAddress.Size = New System.Drawing.Size(144, 23)
        Me.lblIPAddress.TabIndex = 0
        Me.lblIPAddress.Text = "IP Address/Domain Name:"
        ' 
        ' btnQuery
        ' 
        Me.btnQuery.Location = New System.Drawing.Point(256, 8)
        Me.btnQuery.Name = "btnQuery"
        Me.btnQuery.TabIndex = 2
        Me.btnQuery.Text = "Query"
        ' 
        ' txtIPAddress
        ' 
        Me.txtIPAddress.Location = New System.Drawing.Point(152, 8)
        Me.txtIPAddress.Name = "txtIPAddress"
        Me.txtIPAddress.TabIndex = 3
        Me.txtIPAddress.Text = ""
        ' 
        ' txtIPResult
        ' 
        Me.txtIPResult.Location = New System.Drawing.Point(8, 40)
        Me.txtIPResult.Multiline = True
        Me.txtIPResult.Name = "txtIPResult"
        Me.txtIPResult.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtIPResult.Size = New System.Drawing.Size(376, 368)
        Me.txtIPResult.TabIndex = 4
        Me.txtIPResult.Text = ""
        ' 
        ' hplIP2Location
        ' 
        Me.hplIP2Location.Location = New System.Drawing.Point(8, 416)
        Me.hplIP2Location.Name = "hplIP2Location"
        Me.hplIP2Location.Size = New System.Drawing.Size(248, 16)
        Me.hplIP2Location.TabIndex = 5
        Me.hplIP2Location.TabStop = True
        Me.hplIP2Location.Text = "http://www.ip2location.com"
        ' 
        ' frmMain
        ' 
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(392, 438)
        Me.Controls.Add(Me.hplIP2Location)
        Me.Controls.Add(Me.txtIPResult)
        Me.Controls.Add(Me.txtIPAddress)
        Me.Controls.Add(Me.btnQuery)
        Me.Controls.Add(Me.lblIPAddress)
        Me.Name = "frmMain"
        Me.Text = "IP2Location Component Client"
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
