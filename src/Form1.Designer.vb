<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Connect_Button = New System.Windows.Forms.Button
        Me.Open_Button = New System.Windows.Forms.Button
        Me.Settings_box = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.setup_point_password = New System.Windows.Forms.TextBox
        Me.setup_point_name = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Access_Point_name = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.PhoneBook = New System.Windows.Forms.TextBox
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.MailBook = New System.Windows.Forms.TextBox
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Setup_Password = New System.Windows.Forms.TextBox
        Me.Setup_Name = New System.Windows.Forms.TextBox
        Me.Setup_Port = New System.Windows.Forms.TextBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Setup_Server = New System.Windows.Forms.TextBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Setup_Source_Mail = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.RTC = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Unit_Box = New System.Windows.Forms.GroupBox
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.Unit_point_password = New System.Windows.Forms.TextBox
        Me.unit_point_name = New System.Windows.Forms.TextBox
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.unit_access_point_name = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.UnitPhoneBook = New System.Windows.Forms.TextBox
        Me.NumericUpDown4 = New System.Windows.Forms.NumericUpDown
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.UnitMailBook = New System.Windows.Forms.TextBox
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Unit_Password = New System.Windows.Forms.TextBox
        Me.Unit_Name = New System.Windows.Forms.TextBox
        Me.Unit_Port = New System.Windows.Forms.TextBox
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.Unit_Server = New System.Windows.Forms.TextBox
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.Unit_Source_Mail = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Unit_time = New System.Windows.Forms.TextBox
        Me.Unit_date = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Download_Button = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Clock_Button = New System.Windows.Forms.Button
        Me.EmailAC_Button = New System.Windows.Forms.Button
        Me.emailBook_button = New System.Windows.Forms.Button
        Me.SMSBook_button = New System.Windows.Forms.Button
        Me.DownloadLog_Button = New System.Windows.Forms.Button
        Me.Save_Button = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Access_point_button = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.GroupBox1.SuspendLayout()
        Me.Settings_box.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Unit_Box.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(297, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(347, 37)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "CalroTo Utility"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(262, 416)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(27, 62)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(271, 462)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Setup Instructions"
        '
        'Connect_Button
        '
        Me.Connect_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Connect_Button.Location = New System.Drawing.Point(27, 540)
        Me.Connect_Button.Name = "Connect_Button"
        Me.Connect_Button.Size = New System.Drawing.Size(106, 40)
        Me.Connect_Button.TabIndex = 3
        Me.Connect_Button.Text = "Connect"
        Me.ToolTip1.SetToolTip(Me.Connect_Button, "Connect / Disconnect the CalroTo Unit")
        Me.Connect_Button.UseVisualStyleBackColor = True
        '
        'Open_Button
        '
        Me.Open_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Open_Button.Location = New System.Drawing.Point(27, 590)
        Me.Open_Button.Name = "Open_Button"
        Me.Open_Button.Size = New System.Drawing.Size(106, 40)
        Me.Open_Button.TabIndex = 4
        Me.Open_Button.Text = "Open Settings"
        Me.ToolTip1.SetToolTip(Me.Open_Button, "Open a Settings File")
        Me.Open_Button.UseVisualStyleBackColor = True
        '
        'Settings_box
        '
        Me.Settings_box.Controls.Add(Me.GroupBox2)
        Me.Settings_box.Controls.Add(Me.GroupBox10)
        Me.Settings_box.Controls.Add(Me.GroupBox8)
        Me.Settings_box.Controls.Add(Me.GroupBox6)
        Me.Settings_box.Controls.Add(Me.GroupBox4)
        Me.Settings_box.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Settings_box.Location = New System.Drawing.Point(304, 64)
        Me.Settings_box.Name = "Settings_box"
        Me.Settings_box.Size = New System.Drawing.Size(273, 615)
        Me.Settings_box.TabIndex = 5
        Me.Settings_box.TabStop = False
        Me.Settings_box.Text = "User Settings Input"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.setup_point_password)
        Me.GroupBox2.Controls.Add(Me.setup_point_name)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 348)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(261, 135)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Setup Internet Access Point"
        '
        'setup_point_password
        '
        Me.setup_point_password.Location = New System.Drawing.Point(96, 106)
        Me.setup_point_password.Name = "setup_point_password"
        Me.setup_point_password.Size = New System.Drawing.Size(143, 22)
        Me.setup_point_password.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.setup_point_password, "Internet access point password")
        '
        'setup_point_name
        '
        Me.setup_point_name.Location = New System.Drawing.Point(96, 80)
        Me.setup_point_name.Name = "setup_point_name"
        Me.setup_point_name.Size = New System.Drawing.Size(143, 22)
        Me.setup_point_name.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.setup_point_name, "Internet access point user name")
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Access_Point_name)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 22)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(249, 53)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Access point name"
        '
        'Access_Point_name
        '
        Me.Access_Point_name.Location = New System.Drawing.Point(3, 21)
        Me.Access_Point_name.Name = "Access_Point_name"
        Me.Access_Point_name.Size = New System.Drawing.Size(230, 22)
        Me.Access_Point_name.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.Access_Point_name, "Internet access point name")
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(21, 109)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(69, 16)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "Password:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(15, 83)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(75, 16)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "User name:"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.PhoneBook)
        Me.GroupBox10.Controls.Add(Me.NumericUpDown2)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 550)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(261, 59)
        Me.GroupBox10.TabIndex = 4
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Setup SMS Phone Book"
        '
        'PhoneBook
        '
        Me.PhoneBook.Location = New System.Drawing.Point(49, 21)
        Me.PhoneBook.Name = "PhoneBook"
        Me.PhoneBook.Size = New System.Drawing.Size(195, 22)
        Me.PhoneBook.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.PhoneBook, "List of 50 phone numbers for SMS messages")
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.BackColor = System.Drawing.SystemColors.Window
        Me.NumericUpDown2.Location = New System.Drawing.Point(9, 21)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumericUpDown2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.ReadOnly = True
        Me.NumericUpDown2.Size = New System.Drawing.Size(42, 22)
        Me.NumericUpDown2.TabIndex = 2
        Me.NumericUpDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.MailBook)
        Me.GroupBox8.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 488)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(261, 56)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Setup email Address Book"
        '
        'MailBook
        '
        Me.MailBook.Location = New System.Drawing.Point(49, 21)
        Me.MailBook.Name = "MailBook"
        Me.MailBook.Size = New System.Drawing.Size(195, 22)
        Me.MailBook.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.MailBook, "List of 15 email addresses")
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.BackColor = System.Drawing.SystemColors.Window
        Me.NumericUpDown1.Location = New System.Drawing.Point(9, 21)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.ReadOnly = True
        Me.NumericUpDown1.Size = New System.Drawing.Size(42, 22)
        Me.NumericUpDown1.TabIndex = 0
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Setup_Password)
        Me.GroupBox6.Controls.Add(Me.Setup_Name)
        Me.GroupBox6.Controls.Add(Me.Setup_Port)
        Me.GroupBox6.Controls.Add(Me.GroupBox13)
        Me.GroupBox6.Controls.Add(Me.GroupBox12)
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Controls.Add(Me.Label6)
        Me.GroupBox6.Controls.Add(Me.Label5)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 114)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(261, 230)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Setup email Account"
        '
        'Setup_Password
        '
        Me.Setup_Password.Location = New System.Drawing.Point(96, 198)
        Me.Setup_Password.Name = "Setup_Password"
        Me.Setup_Password.Size = New System.Drawing.Size(143, 22)
        Me.Setup_Password.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.Setup_Password, "email password")
        '
        'Setup_Name
        '
        Me.Setup_Name.Location = New System.Drawing.Point(96, 168)
        Me.Setup_Name.Name = "Setup_Name"
        Me.Setup_Name.Size = New System.Drawing.Size(143, 22)
        Me.Setup_Name.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.Setup_Name, "email user name")
        '
        'Setup_Port
        '
        Me.Setup_Port.Location = New System.Drawing.Point(96, 138)
        Me.Setup_Port.Name = "Setup_Port"
        Me.Setup_Port.Size = New System.Drawing.Size(55, 22)
        Me.Setup_Port.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.Setup_Port, "Server port")
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Setup_Server)
        Me.GroupBox13.Location = New System.Drawing.Point(6, 80)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(249, 53)
        Me.GroupBox13.TabIndex = 7
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Server name"
        '
        'Setup_Server
        '
        Me.Setup_Server.Location = New System.Drawing.Point(3, 21)
        Me.Setup_Server.Name = "Setup_Server"
        Me.Setup_Server.Size = New System.Drawing.Size(230, 22)
        Me.Setup_Server.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.Setup_Server, "Source email server from which the CalroTo unit will send emails")
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Setup_Source_Mail)
        Me.GroupBox12.Location = New System.Drawing.Point(6, 21)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(249, 53)
        Me.GroupBox12.TabIndex = 6
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Source email address"
        '
        'Setup_Source_Mail
        '
        Me.Setup_Source_Mail.Location = New System.Drawing.Point(3, 21)
        Me.Setup_Source_Mail.Name = "Setup_Source_Mail"
        Me.Setup_Source_Mail.Size = New System.Drawing.Size(230, 22)
        Me.Setup_Source_Mail.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.Setup_Source_Mail, "email address  from which the CalroTo unit will send emails")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(54, 141)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 16)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Port:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(21, 201)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 16)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Password:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 171)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 16)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "User name:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.RTC)
        Me.GroupBox4.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 25)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(200, 85)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Setup Clock"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(31, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Date:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(31, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Time:"
        '
        'RTC
        '
        Me.RTC.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.RTC.Location = New System.Drawing.Point(71, 21)
        Me.RTC.Name = "RTC"
        Me.RTC.ShowUpDown = True
        Me.RTC.Size = New System.Drawing.Size(99, 22)
        Me.RTC.TabIndex = 0
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(71, 52)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(99, 22)
        Me.DateTimePicker1.TabIndex = 1
        '
        'Unit_Box
        '
        Me.Unit_Box.Controls.Add(Me.GroupBox16)
        Me.Unit_Box.Controls.Add(Me.GroupBox11)
        Me.Unit_Box.Controls.Add(Me.GroupBox9)
        Me.Unit_Box.Controls.Add(Me.GroupBox7)
        Me.Unit_Box.Controls.Add(Me.GroupBox5)
        Me.Unit_Box.Enabled = False
        Me.Unit_Box.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Unit_Box.Location = New System.Drawing.Point(704, 64)
        Me.Unit_Box.Name = "Unit_Box"
        Me.Unit_Box.Size = New System.Drawing.Size(273, 615)
        Me.Unit_Box.TabIndex = 6
        Me.Unit_Box.TabStop = False
        Me.Unit_Box.Text = "CalroTo Unit Settings"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Unit_point_password)
        Me.GroupBox16.Controls.Add(Me.unit_point_name)
        Me.GroupBox16.Controls.Add(Me.GroupBox17)
        Me.GroupBox16.Controls.Add(Me.Label13)
        Me.GroupBox16.Controls.Add(Me.Label16)
        Me.GroupBox16.Location = New System.Drawing.Point(6, 348)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(261, 135)
        Me.GroupBox16.TabIndex = 5
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "CalroTo Access Point"
        '
        'Unit_point_password
        '
        Me.Unit_point_password.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Unit_point_password.Location = New System.Drawing.Point(96, 106)
        Me.Unit_point_password.Name = "Unit_point_password"
        Me.Unit_point_password.ReadOnly = True
        Me.Unit_point_password.Size = New System.Drawing.Size(143, 22)
        Me.Unit_point_password.TabIndex = 19
        '
        'unit_point_name
        '
        Me.unit_point_name.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.unit_point_name.Location = New System.Drawing.Point(96, 80)
        Me.unit_point_name.Name = "unit_point_name"
        Me.unit_point_name.ReadOnly = True
        Me.unit_point_name.Size = New System.Drawing.Size(143, 22)
        Me.unit_point_name.TabIndex = 18
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.unit_access_point_name)
        Me.GroupBox17.Location = New System.Drawing.Point(6, 22)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(249, 53)
        Me.GroupBox17.TabIndex = 7
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Access point name"
        '
        'unit_access_point_name
        '
        Me.unit_access_point_name.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.unit_access_point_name.Location = New System.Drawing.Point(3, 21)
        Me.unit_access_point_name.Name = "unit_access_point_name"
        Me.unit_access_point_name.ReadOnly = True
        Me.unit_access_point_name.Size = New System.Drawing.Size(230, 22)
        Me.unit_access_point_name.TabIndex = 6
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(21, 109)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(69, 16)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Password:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(15, 83)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(75, 16)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "User name:"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.UnitPhoneBook)
        Me.GroupBox11.Controls.Add(Me.NumericUpDown4)
        Me.GroupBox11.Location = New System.Drawing.Point(6, 550)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(246, 60)
        Me.GroupBox11.TabIndex = 4
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "CalroTo SMS Phone Book"
        '
        'UnitPhoneBook
        '
        Me.UnitPhoneBook.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UnitPhoneBook.Location = New System.Drawing.Point(46, 19)
        Me.UnitPhoneBook.Name = "UnitPhoneBook"
        Me.UnitPhoneBook.ReadOnly = True
        Me.UnitPhoneBook.Size = New System.Drawing.Size(195, 22)
        Me.UnitPhoneBook.TabIndex = 5
        '
        'NumericUpDown4
        '
        Me.NumericUpDown4.BackColor = System.Drawing.SystemColors.Window
        Me.NumericUpDown4.Location = New System.Drawing.Point(6, 19)
        Me.NumericUpDown4.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumericUpDown4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown4.Name = "NumericUpDown4"
        Me.NumericUpDown4.ReadOnly = True
        Me.NumericUpDown4.Size = New System.Drawing.Size(42, 22)
        Me.NumericUpDown4.TabIndex = 4
        Me.NumericUpDown4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.UnitMailBook)
        Me.GroupBox9.Controls.Add(Me.NumericUpDown3)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 488)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(246, 56)
        Me.GroupBox9.TabIndex = 3
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "CalroTo email Address Book"
        '
        'UnitMailBook
        '
        Me.UnitMailBook.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UnitMailBook.Location = New System.Drawing.Point(46, 17)
        Me.UnitMailBook.Name = "UnitMailBook"
        Me.UnitMailBook.ReadOnly = True
        Me.UnitMailBook.Size = New System.Drawing.Size(195, 22)
        Me.UnitMailBook.TabIndex = 3
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.BackColor = System.Drawing.SystemColors.Window
        Me.NumericUpDown3.Location = New System.Drawing.Point(6, 17)
        Me.NumericUpDown3.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NumericUpDown3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.ReadOnly = True
        Me.NumericUpDown3.Size = New System.Drawing.Size(42, 22)
        Me.NumericUpDown3.TabIndex = 2
        Me.NumericUpDown3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Unit_Password)
        Me.GroupBox7.Controls.Add(Me.Unit_Name)
        Me.GroupBox7.Controls.Add(Me.Unit_Port)
        Me.GroupBox7.Controls.Add(Me.GroupBox14)
        Me.GroupBox7.Controls.Add(Me.GroupBox15)
        Me.GroupBox7.Controls.Add(Me.Label10)
        Me.GroupBox7.Controls.Add(Me.Label11)
        Me.GroupBox7.Controls.Add(Me.Label12)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 114)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(261, 230)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "CalroTo email Account"
        '
        'Unit_Password
        '
        Me.Unit_Password.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Unit_Password.Location = New System.Drawing.Point(96, 198)
        Me.Unit_Password.Name = "Unit_Password"
        Me.Unit_Password.ReadOnly = True
        Me.Unit_Password.Size = New System.Drawing.Size(143, 22)
        Me.Unit_Password.TabIndex = 18
        '
        'Unit_Name
        '
        Me.Unit_Name.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Unit_Name.Location = New System.Drawing.Point(96, 168)
        Me.Unit_Name.Name = "Unit_Name"
        Me.Unit_Name.ReadOnly = True
        Me.Unit_Name.Size = New System.Drawing.Size(143, 22)
        Me.Unit_Name.TabIndex = 17
        '
        'Unit_Port
        '
        Me.Unit_Port.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Unit_Port.Location = New System.Drawing.Point(96, 138)
        Me.Unit_Port.Name = "Unit_Port"
        Me.Unit_Port.ReadOnly = True
        Me.Unit_Port.Size = New System.Drawing.Size(55, 22)
        Me.Unit_Port.TabIndex = 16
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Unit_Server)
        Me.GroupBox14.Location = New System.Drawing.Point(6, 80)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(249, 53)
        Me.GroupBox14.TabIndex = 15
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Server name"
        '
        'Unit_Server
        '
        Me.Unit_Server.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Unit_Server.Location = New System.Drawing.Point(3, 21)
        Me.Unit_Server.Name = "Unit_Server"
        Me.Unit_Server.ReadOnly = True
        Me.Unit_Server.Size = New System.Drawing.Size(230, 22)
        Me.Unit_Server.TabIndex = 5
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Unit_Source_Mail)
        Me.GroupBox15.Location = New System.Drawing.Point(6, 21)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(249, 53)
        Me.GroupBox15.TabIndex = 14
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Source email address"
        '
        'Unit_Source_Mail
        '
        Me.Unit_Source_Mail.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Unit_Source_Mail.Location = New System.Drawing.Point(3, 21)
        Me.Unit_Source_Mail.Name = "Unit_Source_Mail"
        Me.Unit_Source_Mail.ReadOnly = True
        Me.Unit_Source_Mail.Size = New System.Drawing.Size(230, 22)
        Me.Unit_Source_Mail.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(54, 141)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(36, 16)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Port:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(21, 201)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 16)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Password:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(15, 171)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 16)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "User name:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Unit_time)
        Me.GroupBox5.Controls.Add(Me.Unit_date)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 25)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(200, 85)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "CalroTo Clock"
        '
        'Unit_time
        '
        Me.Unit_time.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Unit_time.Location = New System.Drawing.Point(81, 24)
        Me.Unit_time.Name = "Unit_time"
        Me.Unit_time.ReadOnly = True
        Me.Unit_time.Size = New System.Drawing.Size(83, 22)
        Me.Unit_time.TabIndex = 12
        '
        'Unit_date
        '
        Me.Unit_date.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Unit_date.Location = New System.Drawing.Point(81, 52)
        Me.Unit_date.Name = "Unit_date"
        Me.Unit_date.ReadOnly = True
        Me.Unit_date.Size = New System.Drawing.Size(84, 22)
        Me.Unit_date.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(31, 58)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 16)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Date:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(31, 27)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 16)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Time:"
        '
        'Download_Button
        '
        Me.Download_Button.Enabled = False
        Me.Download_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Download_Button.Location = New System.Drawing.Point(160, 540)
        Me.Download_Button.Name = "Download_Button"
        Me.Download_Button.Size = New System.Drawing.Size(106, 40)
        Me.Download_Button.TabIndex = 7
        Me.Download_Button.Text = "Download Data Log"
        Me.ToolTip1.SetToolTip(Me.Download_Button, "Download logged data from the CalroTo unit directly to a text file")
        Me.Download_Button.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 57600
        Me.SerialPort1.ReadBufferSize = 100000
        Me.SerialPort1.WriteTimeout = 2000
        '
        'Clock_Button
        '
        Me.Clock_Button.Enabled = False
        Me.Clock_Button.Location = New System.Drawing.Point(583, 100)
        Me.Clock_Button.Name = "Clock_Button"
        Me.Clock_Button.Size = New System.Drawing.Size(115, 60)
        Me.Clock_Button.TabIndex = 8
        Me.Clock_Button.Text = "Update" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Clock" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ">>"
        Me.ToolTip1.SetToolTip(Me.Clock_Button, "Update the CalroTo time & date")
        Me.Clock_Button.UseVisualStyleBackColor = True
        '
        'EmailAC_Button
        '
        Me.EmailAC_Button.Enabled = False
        Me.EmailAC_Button.Location = New System.Drawing.Point(583, 265)
        Me.EmailAC_Button.Name = "EmailAC_Button"
        Me.EmailAC_Button.Size = New System.Drawing.Size(115, 60)
        Me.EmailAC_Button.TabIndex = 9
        Me.EmailAC_Button.Text = "Update" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "email Account" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ">>"
        Me.ToolTip1.SetToolTip(Me.EmailAC_Button, "Update the CalroTo email settings")
        Me.EmailAC_Button.UseVisualStyleBackColor = True
        '
        'emailBook_button
        '
        Me.emailBook_button.Enabled = False
        Me.emailBook_button.Location = New System.Drawing.Point(583, 555)
        Me.emailBook_button.Name = "emailBook_button"
        Me.emailBook_button.Size = New System.Drawing.Size(115, 56)
        Me.emailBook_button.TabIndex = 10
        Me.emailBook_button.Text = "Update email" & Global.Microsoft.VisualBasic.ChrW(13) & "Address Book" & Global.Microsoft.VisualBasic.ChrW(10) & ">>"
        Me.ToolTip1.SetToolTip(Me.emailBook_button, "Update the CalroTo email address book")
        Me.emailBook_button.UseVisualStyleBackColor = True
        '
        'SMSBook_button
        '
        Me.SMSBook_button.Enabled = False
        Me.SMSBook_button.Location = New System.Drawing.Point(583, 619)
        Me.SMSBook_button.Name = "SMSBook_button"
        Me.SMSBook_button.Size = New System.Drawing.Size(115, 56)
        Me.SMSBook_button.TabIndex = 11
        Me.SMSBook_button.Text = "Update SMS" & Global.Microsoft.VisualBasic.ChrW(13) & "Phone Book" & Global.Microsoft.VisualBasic.ChrW(10) & ">>"
        Me.ToolTip1.SetToolTip(Me.SMSBook_button, "Update the CalroTo SMS phonebook")
        Me.SMSBook_button.UseVisualStyleBackColor = True
        '
        'DownloadLog_Button
        '
        Me.DownloadLog_Button.Enabled = False
        Me.DownloadLog_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DownloadLog_Button.Location = New System.Drawing.Point(160, 590)
        Me.DownloadLog_Button.Name = "DownloadLog_Button"
        Me.DownloadLog_Button.Size = New System.Drawing.Size(106, 40)
        Me.DownloadLog_Button.TabIndex = 12
        Me.DownloadLog_Button.Text = "Download Alerts Log"
        Me.ToolTip1.SetToolTip(Me.DownloadLog_Button, "Download the Alerts Log from the CalroTo unit to a text file")
        Me.DownloadLog_Button.UseVisualStyleBackColor = True
        '
        'Save_Button
        '
        Me.Save_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Save_Button.Location = New System.Drawing.Point(27, 640)
        Me.Save_Button.Name = "Save_Button"
        Me.Save_Button.Size = New System.Drawing.Size(106, 40)
        Me.Save_Button.TabIndex = 13
        Me.Save_Button.Text = "Save Settings"
        Me.ToolTip1.SetToolTip(Me.Save_Button, "Save User Settings to a file")
        Me.Save_Button.UseVisualStyleBackColor = True
        '
        'Access_point_button
        '
        Me.Access_point_button.Enabled = False
        Me.Access_point_button.Location = New System.Drawing.Point(583, 451)
        Me.Access_point_button.Name = "Access_point_button"
        Me.Access_point_button.Size = New System.Drawing.Size(115, 60)
        Me.Access_point_button.TabIndex = 14
        Me.Access_point_button.Text = "Update" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Access Point" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ">>"
        Me.ToolTip1.SetToolTip(Me.Access_point_button, "Update the internet access point settings")
        Me.Access_point_button.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(989, 691)
        Me.Controls.Add(Me.Access_point_button)
        Me.Controls.Add(Me.Save_Button)
        Me.Controls.Add(Me.DownloadLog_Button)
        Me.Controls.Add(Me.SMSBook_button)
        Me.Controls.Add(Me.emailBook_button)
        Me.Controls.Add(Me.EmailAC_Button)
        Me.Controls.Add(Me.Clock_Button)
        Me.Controls.Add(Me.Download_Button)
        Me.Controls.Add(Me.Unit_Box)
        Me.Controls.Add(Me.Settings_box)
        Me.Controls.Add(Me.Open_Button)
        Me.Controls.Add(Me.Connect_Button)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "Form1"
        Me.Text = "CalroTo Utility V1.03"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Settings_box.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Unit_Box.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Connect_Button As System.Windows.Forms.Button
    Friend WithEvents Open_Button As System.Windows.Forms.Button
    Friend WithEvents Settings_box As System.Windows.Forms.GroupBox
    Friend WithEvents Unit_Box As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Setup_Source_Mail As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Setup_Password As System.Windows.Forms.TextBox
    Friend WithEvents Setup_Name As System.Windows.Forms.TextBox
    Friend WithEvents Setup_Port As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Setup_Server As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents RTC As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Download_Button As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents MailBook As System.Windows.Forms.TextBox
    Friend WithEvents PhoneBook As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents UnitPhoneBook As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDown4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UnitMailBook As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Unit_Password As System.Windows.Forms.TextBox
    Friend WithEvents Unit_Name As System.Windows.Forms.TextBox
    Friend WithEvents Unit_Port As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents Unit_Server As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Unit_Source_Mail As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Clock_Button As System.Windows.Forms.Button
    Friend WithEvents EmailAC_Button As System.Windows.Forms.Button
    Friend WithEvents emailBook_button As System.Windows.Forms.Button
    Friend WithEvents SMSBook_button As System.Windows.Forms.Button
    Friend WithEvents Unit_time As System.Windows.Forms.TextBox
    Friend WithEvents Unit_date As System.Windows.Forms.TextBox
    Friend WithEvents DownloadLog_Button As System.Windows.Forms.Button
    Friend WithEvents Save_Button As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents setup_point_password As System.Windows.Forms.TextBox
    Friend WithEvents setup_point_name As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Access_Point_name As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents Unit_point_password As System.Windows.Forms.TextBox
    Friend WithEvents unit_point_name As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents unit_access_point_name As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Access_point_button As System.Windows.Forms.Button

End Class
