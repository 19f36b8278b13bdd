<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FDatasource

    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnTest = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.pnlOracle = New System.Windows.Forms.Panel
        Me.txtOraclePassword = New System.Windows.Forms.TextBox
        Me.txtOracleUsername = New System.Windows.Forms.TextBox
        Me.txtOracleConnName = New System.Windows.Forms.TextBox
        Me.pnlODBC = New System.Windows.Forms.Panel
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtODBCName = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtODBCUsername = New System.Windows.Forms.TextBox
        Me.txtODBCPassword = New System.Windows.Forms.TextBox
        Me.rdoODBCConnectionString = New System.Windows.Forms.RadioButton
        Me.txtDSNName = New System.Windows.Forms.TextBox
        Me.rdoODBCDSN = New System.Windows.Forms.RadioButton
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.txtODBCConnectionString = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rdoBasic = New System.Windows.Forms.RadioButton
        Me.txtOracleTNS = New System.Windows.Forms.TextBox
        Me.rdoTNS = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtOracleSID = New System.Windows.Forms.TextBox
        Me.txtOraclePort = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtOracleHostname = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cboDataSourceType = New System.Windows.Forms.ComboBox
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboServers = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtUsername = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.rdoSQLServerAuth = New System.Windows.Forms.RadioButton
        Me.rdoWinAuth = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cboDatabases = New System.Windows.Forms.ComboBox
        Me.chkAutoConnect = New System.Windows.Forms.CheckBox
        Me.lblConnString = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.tabConnString = New System.Windows.Forms.TabPage
        Me.Panel1.SuspendLayout()
        Me.pnlOracle.SuspendLayout()
        Me.pnlODBC.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.tabConnString.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnTest
        '
        Me.btnTest.Location = New System.Drawing.Point(88, 393)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(97, 21)
        Me.btnTest.TabIndex = 20
        Me.btnTest.Text = "&Test Connection"
        Me.btnTest.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(191, 393)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(58, 21)
        Me.btnOK.TabIndex = 21
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(254, 393)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(58, 21)
        Me.btnCancel.TabIndex = 22
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.pnlODBC)
        Me.Panel1.Controls.Add(Me.pnlOracle)
        Me.Panel1.Controls.Add(Me.cboDataSourceType)
        Me.Panel1.Controls.Add(Me.btnRefresh)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cboServers)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(305, 333)
        Me.Panel1.TabIndex = 16
        '
        'pnlOracle
        '
        Me.pnlOracle.Controls.Add(Me.txtOraclePassword)
        Me.pnlOracle.Controls.Add(Me.txtOracleUsername)
        Me.pnlOracle.Controls.Add(Me.txtOracleConnName)
        Me.pnlOracle.Controls.Add(Me.Label7)
        Me.pnlOracle.Controls.Add(Me.Label6)
        Me.pnlOracle.Controls.Add(Me.Label8)
        Me.pnlOracle.Controls.Add(Me.GroupBox3)
        Me.pnlOracle.Location = New System.Drawing.Point(0, 54)
        Me.pnlOracle.Name = "pnlOracle"
        Me.pnlOracle.Size = New System.Drawing.Size(306, 279)
        Me.pnlOracle.TabIndex = 17
        '
        'txtOraclePassword
        '
        Me.txtOraclePassword.Location = New System.Drawing.Point(111, 71)
        Me.txtOraclePassword.Name = "txtOraclePassword"
        Me.txtOraclePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtOraclePassword.Size = New System.Drawing.Size(165, 20)
        Me.txtOraclePassword.TabIndex = 12
        '
        'txtOracleUsername
        '
        Me.txtOracleUsername.Location = New System.Drawing.Point(111, 45)
        Me.txtOracleUsername.Name = "txtOracleUsername"
        Me.txtOracleUsername.Size = New System.Drawing.Size(165, 20)
        Me.txtOracleUsername.TabIndex = 11
        '
        'txtOracleConnName
        '
        Me.txtOracleConnName.Location = New System.Drawing.Point(111, 19)
        Me.txtOracleConnName.Name = "txtOracleConnName"
        Me.txtOracleConnName.Size = New System.Drawing.Size(165, 20)
        Me.txtOracleConnName.TabIndex = 10
        '
        'pnlODBC
        '
        Me.pnlODBC.Controls.Add(Me.GroupBox5)
        Me.pnlODBC.Location = New System.Drawing.Point(1, 53)
        Me.pnlODBC.Name = "pnlODBC"
        Me.pnlODBC.Size = New System.Drawing.Size(306, 279)
        Me.pnlODBC.TabIndex = 18
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.txtODBCName)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.txtODBCUsername)
        Me.GroupBox5.Controls.Add(Me.txtODBCPassword)
        Me.GroupBox5.Controls.Add(Me.rdoODBCConnectionString)
        Me.GroupBox5.Controls.Add(Me.txtDSNName)
        Me.GroupBox5.Controls.Add(Me.rdoODBCDSN)
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(281, 256)
        Me.GroupBox5.TabIndex = 8
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "ODBC Connection:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(21, 27)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Conn Name:"
        '
        'txtODBCName
        '
        Me.txtODBCName.Location = New System.Drawing.Point(112, 24)
        Me.txtODBCName.Name = "txtODBCName"
        Me.txtODBCName.Size = New System.Drawing.Size(150, 20)
        Me.txtODBCName.TabIndex = 20
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(21, 227)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 13)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Password:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(21, 199)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(61, 13)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "User name:"
        '
        'txtODBCUsername
        '
        Me.txtODBCUsername.Location = New System.Drawing.Point(97, 196)
        Me.txtODBCUsername.Name = "txtODBCUsername"
        Me.txtODBCUsername.Size = New System.Drawing.Size(165, 20)
        Me.txtODBCUsername.TabIndex = 17
        '
        'txtODBCPassword
        '
        Me.txtODBCPassword.Location = New System.Drawing.Point(97, 224)
        Me.txtODBCPassword.Name = "txtODBCPassword"
        Me.txtODBCPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtODBCPassword.Size = New System.Drawing.Size(165, 20)
        Me.txtODBCPassword.TabIndex = 16
        '
        'rdoODBCConnectionString
        '
        Me.rdoODBCConnectionString.AutoSize = True
        Me.rdoODBCConnectionString.Location = New System.Drawing.Point(24, 80)
        Me.rdoODBCConnectionString.Name = "rdoODBCConnectionString"
        Me.rdoODBCConnectionString.Size = New System.Drawing.Size(110, 17)
        Me.rdoODBCConnectionString.TabIndex = 15
        Me.rdoODBCConnectionString.Text = "Connection string:"
        Me.rdoODBCConnectionString.UseVisualStyleBackColor = True
        '
        'txtDSNName
        '
        Me.txtDSNName.Location = New System.Drawing.Point(112, 50)
        Me.txtDSNName.Name = "txtDSNName"
        Me.txtDSNName.Size = New System.Drawing.Size(152, 20)
        Me.txtDSNName.TabIndex = 14
        '
        'rdoODBCDSN
        '
        Me.rdoODBCDSN.AutoSize = True
        Me.rdoODBCDSN.Checked = True
        Me.rdoODBCDSN.Location = New System.Drawing.Point(24, 52)
        Me.rdoODBCDSN.Name = "rdoODBCDSN"
        Me.rdoODBCDSN.Size = New System.Drawing.Size(82, 17)
        Me.rdoODBCDSN.TabIndex = 13
        Me.rdoODBCDSN.TabStop = True
        Me.rdoODBCDSN.Text = "DSN Name:"
        Me.rdoODBCDSN.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtODBCConnectionString)
        Me.GroupBox6.Location = New System.Drawing.Point(15, 83)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(249, 102)
        Me.GroupBox6.TabIndex = 13
        Me.GroupBox6.TabStop = False
        '
        'txtODBCConnectionString
        '
        Me.txtODBCConnectionString.Location = New System.Drawing.Point(28, 20)
        Me.txtODBCConnectionString.Multiline = True
        Me.txtODBCConnectionString.Name = "txtODBCConnectionString"
        Me.txtODBCConnectionString.Size = New System.Drawing.Size(211, 74)
        Me.txtODBCConnectionString.TabIndex = 16
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Password:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Connection name:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "User name:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rdoBasic)
        Me.GroupBox3.Controls.Add(Me.txtOracleTNS)
        Me.GroupBox3.Controls.Add(Me.rdoTNS)
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 107)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(281, 169)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Connection type:"
        '
        'rdoBasic
        '
        Me.rdoBasic.AutoSize = True
        Me.rdoBasic.Location = New System.Drawing.Point(24, 56)
        Me.rdoBasic.Name = "rdoBasic"
        Me.rdoBasic.Size = New System.Drawing.Size(54, 17)
        Me.rdoBasic.TabIndex = 15
        Me.rdoBasic.Text = "Basic:"
        Me.rdoBasic.UseVisualStyleBackColor = True
        '
        'txtOracleTNS
        '
        Me.txtOracleTNS.Location = New System.Drawing.Point(99, 25)
        Me.txtOracleTNS.Name = "txtOracleTNS"
        Me.txtOracleTNS.Size = New System.Drawing.Size(165, 20)
        Me.txtOracleTNS.TabIndex = 14
        '
        'rdoTNS
        '
        Me.rdoTNS.AutoSize = True
        Me.rdoTNS.Checked = True
        Me.rdoTNS.Location = New System.Drawing.Point(24, 28)
        Me.rdoTNS.Name = "rdoTNS"
        Me.rdoTNS.Size = New System.Drawing.Size(50, 17)
        Me.rdoTNS.TabIndex = 13
        Me.rdoTNS.TabStop = True
        Me.rdoTNS.Text = "TNS:"
        Me.rdoTNS.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtOracleSID)
        Me.GroupBox4.Controls.Add(Me.txtOraclePort)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.txtOracleHostname)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Location = New System.Drawing.Point(15, 58)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(249, 102)
        Me.GroupBox4.TabIndex = 13
        Me.GroupBox4.TabStop = False
        '
        'txtOracleSID
        '
        Me.txtOracleSID.Location = New System.Drawing.Point(91, 71)
        Me.txtOracleSID.Name = "txtOracleSID"
        Me.txtOracleSID.Size = New System.Drawing.Size(145, 20)
        Me.txtOracleSID.TabIndex = 18
        '
        'txtOraclePort
        '
        Me.txtOraclePort.Location = New System.Drawing.Point(91, 45)
        Me.txtOraclePort.Name = "txtOraclePort"
        Me.txtOraclePort.Size = New System.Drawing.Size(145, 20)
        Me.txtOraclePort.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(27, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "SID:"
        '
        'txtOracleHostname
        '
        Me.txtOracleHostname.Location = New System.Drawing.Point(91, 19)
        Me.txtOracleHostname.Name = "txtOracleHostname"
        Me.txtOracleHostname.Size = New System.Drawing.Size(145, 20)
        Me.txtOracleHostname.TabIndex = 16
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(27, 46)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 13)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "Port:"
        '
        'cboDataSourceType
        '
        Me.cboDataSourceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDataSourceType.FormattingEnabled = True
        Me.cboDataSourceType.Items.AddRange(New Object() {"Microsoft SQL Server (OLE DB)", "Oracle Database (OLE DB)", "Microsoft SQL Server (SqlClient)", "Oracle Database (OracleClient)", "Microsoft ODBC for SQL Server", "Microsoft ODBC for Oracle", "Microsoft Jet ODBC Driver"})
        Me.cboDataSourceType.Location = New System.Drawing.Point(13, 24)
        Me.cboDataSourceType.Name = "cboDataSourceType"
        Me.cboDataSourceType.Size = New System.Drawing.Size(217, 21)
        Me.cboDataSourceType.TabIndex = 0
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(235, 74)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(58, 21)
        Me.btnRefresh.TabIndex = 15
        Me.btnRefresh.Text = "&Refresh"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Data souce type:"
        '
        'cboServers
        '
        Me.cboServers.FormattingEnabled = True
        Me.cboServers.Location = New System.Drawing.Point(12, 75)
        Me.cboServers.Name = "cboServers"
        Me.cboServers.Size = New System.Drawing.Size(217, 21)
        Me.cboServers.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Server name:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtPassword)
        Me.GroupBox1.Controls.Add(Me.txtUsername)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.rdoSQLServerAuth)
        Me.GroupBox1.Controls.Add(Me.rdoWinAuth)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 113)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(281, 137)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Log on to the server:"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(100, 103)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.ReadOnly = True
        Me.txtPassword.Size = New System.Drawing.Size(165, 20)
        Me.txtPassword.TabIndex = 5
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(100, 77)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.ReadOnly = True
        Me.txtUsername.Size = New System.Drawing.Size(165, 20)
        Me.txtUsername.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(33, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Password:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(33, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "User name:"
        '
        'rdoSQLServerAuth
        '
        Me.rdoSQLServerAuth.AutoSize = True
        Me.rdoSQLServerAuth.Location = New System.Drawing.Point(16, 48)
        Me.rdoSQLServerAuth.Name = "rdoSQLServerAuth"
        Me.rdoSQLServerAuth.Size = New System.Drawing.Size(173, 17)
        Me.rdoSQLServerAuth.TabIndex = 3
        Me.rdoSQLServerAuth.Text = "Use SQL Server Authentication"
        Me.rdoSQLServerAuth.UseVisualStyleBackColor = True
        '
        'rdoWinAuth
        '
        Me.rdoWinAuth.AutoSize = True
        Me.rdoWinAuth.Checked = True
        Me.rdoWinAuth.Location = New System.Drawing.Point(16, 25)
        Me.rdoWinAuth.Name = "rdoWinAuth"
        Me.rdoWinAuth.Size = New System.Drawing.Size(162, 17)
        Me.rdoWinAuth.TabIndex = 2
        Me.rdoWinAuth.TabStop = True
        Me.rdoWinAuth.Text = "Use Windows Authentication"
        Me.rdoWinAuth.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboDatabases)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 260)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(281, 61)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Connect to a database:"
        '
        'cboDatabases
        '
        Me.cboDatabases.FormattingEnabled = True
        Me.cboDatabases.Location = New System.Drawing.Point(16, 24)
        Me.cboDatabases.Name = "cboDatabases"
        Me.cboDatabases.Size = New System.Drawing.Size(217, 21)
        Me.cboDatabases.TabIndex = 6
        '
        'chkAutoConnect
        '
        Me.chkAutoConnect.AutoSize = True
        Me.chkAutoConnect.Location = New System.Drawing.Point(4, 369)
        Me.chkAutoConnect.Name = "chkAutoConnect"
        Me.chkAutoConnect.Size = New System.Drawing.Size(87, 17)
        Me.chkAutoConnect.TabIndex = 23
        Me.chkAutoConnect.Text = "Autoconnect"
        Me.chkAutoConnect.UseVisualStyleBackColor = True
        '
        'lblConnString
        '
        Me.lblConnString.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblConnString.Location = New System.Drawing.Point(6, 12)
        Me.lblConnString.Name = "lblConnString"
        Me.lblConnString.Size = New System.Drawing.Size(285, 130)
        Me.lblConnString.TabIndex = 24
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.tabConnString)
        Me.TabControl1.Location = New System.Drawing.Point(4, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(311, 361)
        Me.TabControl1.TabIndex = 25
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(303, 335)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Connection Details"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'tabConnString
        '
        Me.tabConnString.Controls.Add(Me.lblConnString)
        Me.tabConnString.Location = New System.Drawing.Point(4, 22)
        Me.tabConnString.Name = "tabConnString"
        Me.tabConnString.Padding = New System.Windows.Forms.Padding(3)
        Me.tabConnString.Size = New System.Drawing.Size(303, 335)
        Me.tabConnString.TabIndex = 1
        Me.tabConnString.Text = "Connection String"
        Me.tabConnString.UseVisualStyleBackColor = True
        '
        'FDatasource
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(318, 420)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.chkAutoConnect)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnTest)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FDatasource"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New Data Connection"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlOracle.ResumeLayout(False)
        Me.pnlOracle.PerformLayout()
        Me.pnlODBC.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.tabConnString.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboServers As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rdoSQLServerAuth As System.Windows.Forms.RadioButton
    Friend WithEvents rdoWinAuth As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboDatabases As System.Windows.Forms.ComboBox
    Friend WithEvents pnlOracle As System.Windows.Forms.Panel
    Friend WithEvents txtOracleConnName As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtOraclePassword As System.Windows.Forms.TextBox
    Friend WithEvents txtOracleUsername As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboDataSourceType As System.Windows.Forms.ComboBox
    Friend WithEvents rdoBasic As System.Windows.Forms.RadioButton
    Friend WithEvents txtOracleTNS As System.Windows.Forms.TextBox
    Friend WithEvents rdoTNS As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtOracleSID As System.Windows.Forms.TextBox
    Friend WithEvents txtOraclePort As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtOracleHostname As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents pnlODBC As System.Windows.Forms.Panel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtODBCUsername As System.Windows.Forms.TextBox
    Friend WithEvents txtODBCPassword As System.Windows.Forms.TextBox
    Friend WithEvents rdoODBCConnectionString As System.Windows.Forms.RadioButton
    Friend WithEvents txtDSNName As System.Windows.Forms.TextBox
    Friend WithEvents rdoODBCDSN As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtODBCConnectionString As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtODBCName As System.Windows.Forms.TextBox
    Friend WithEvents chkAutoConnect As System.Windows.Forms.CheckBox
    Friend WithEvents lblConnString As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents tabConnString As System.Windows.Forms.TabPage
End Class
