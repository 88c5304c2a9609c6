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
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.C_Select_All = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.C_Address = New System.Windows.Forms.CheckBox
        Me.C_Birthday = New System.Windows.Forms.CheckBox
        Me.C_Anniversary = New System.Windows.Forms.CheckBox
        Me.C_Job = New System.Windows.Forms.CheckBox
        Me.C_Note = New System.Windows.Forms.CheckBox
        Me.C_URL = New System.Windows.Forms.CheckBox
        Me.C_Organization = New System.Windows.Forms.CheckBox
        Me.C_Email = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.C_Mobile = New System.Windows.Forms.CheckBox
        Me.C_Telephone = New System.Windows.Forms.CheckBox
        Me.C_Assistant_Number = New System.Windows.Forms.CheckBox
        Me.C_Car = New System.Windows.Forms.CheckBox
        Me.C_Fax = New System.Windows.Forms.CheckBox
        Me.C_Internet = New System.Windows.Forms.CheckBox
        Me.C_Video = New System.Windows.Forms.CheckBox
        Me.C_Pager = New System.Windows.Forms.CheckBox
        Me.C_Share = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.C_Name = New System.Windows.Forms.CheckBox
        Me.C_Spouse = New System.Windows.Forms.CheckBox
        Me.C_Assistant_Name = New System.Windows.Forms.CheckBox
        Me.C_Nick = New System.Windows.Forms.CheckBox
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(76, 54)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(111, 51)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Select VCF files "
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(76, 138)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(111, 51)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Create Excel File"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.InitialDirectory = "Desktop"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(258, 68)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(47, 20)
        Me.TextBox1.TabIndex = 3
        Me.TextBox1.Visible = False
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.HorizontalScrollbar = True
        Me.ListBox1.Location = New System.Drawing.Point(258, 6)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(47, 30)
        Me.ListBox1.TabIndex = 6
        Me.ListBox1.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(245, 193)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(81, 23)
        Me.Button3.TabIndex = 9
        Me.Button3.Text = "Clear all"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(627, 364)
        Me.TabControl1.TabIndex = 12
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.LinkLabel1)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.TextBox2)
        Me.TabPage1.Controls.Add(Me.CheckBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.ListBox1)
        Me.TabPage1.Controls.Add(Me.TextBox1)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(619, 338)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Select VCF Files"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(366, 231)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(0, 13)
        Me.Label10.TabIndex = 28
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(364, 203)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(242, 13)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "Supports Multiple Mobile and Telephone Numbers"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(49, 312)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(173, 13)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "Saves Excel file in  .xlsx format only"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(383, 58)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(199, 13)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "A Dialog box asks you to select VCF files"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(350, 174)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(264, 13)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "After Completion a Messagebox says Excel file created"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(360, 145)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(245, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "A Dialog box asks you where to save the Excel file"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(419, 116)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(127, 13)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Click on Create Excel File"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(366, 87)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(233, 13)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "After selecting VCF files Go to Select Details tab"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(427, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Press Select VFC files"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(85, 289)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(93, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = ".NET framework 2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 264)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(239, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Tested on Windows XP/7 with Office 2007/2010"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(417, 312)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(132, 13)
        Me.LinkLabel1.TabIndex = 16
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "www.sample-blog.example"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(355, 289)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(258, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "For Bugs/Suggestions Mail me @ support@mail.example"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(395, 264)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(179, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "This supports only vCard Version 2.1"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(258, 42)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(47, 20)
        Me.TextBox2.TabIndex = 12
        Me.TextBox2.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(245, 94)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(81, 17)
        Me.CheckBox1.TabIndex = 11
        Me.CheckBox1.Text = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(258, 124)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(47, 51)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        Me.GroupBox1.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.C_Select_All)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(619, 338)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Select Details"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'C_Select_All
        '
        Me.C_Select_All.AutoSize = True
        Me.C_Select_All.Location = New System.Drawing.Point(77, 260)
        Me.C_Select_All.Name = "C_Select_All"
        Me.C_Select_All.Size = New System.Drawing.Size(70, 17)
        Me.C_Select_All.TabIndex = 25
        Me.C_Select_All.Text = "Select All"
        Me.C_Select_All.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.C_Address)
        Me.GroupBox4.Controls.Add(Me.C_Birthday)
        Me.GroupBox4.Controls.Add(Me.C_Anniversary)
        Me.GroupBox4.Controls.Add(Me.C_Job)
        Me.GroupBox4.Controls.Add(Me.C_Note)
        Me.GroupBox4.Controls.Add(Me.C_URL)
        Me.GroupBox4.Controls.Add(Me.C_Organization)
        Me.GroupBox4.Controls.Add(Me.C_Email)
        Me.GroupBox4.Location = New System.Drawing.Point(398, 25)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(195, 278)
        Me.GroupBox4.TabIndex = 24
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Personal"
        '
        'C_Address
        '
        Me.C_Address.AutoSize = True
        Me.C_Address.Location = New System.Drawing.Point(18, 29)
        Me.C_Address.Name = "C_Address"
        Me.C_Address.Size = New System.Drawing.Size(161, 17)
        Me.C_Address.TabIndex = 17
        Me.C_Address.Text = "Address Home and Business"
        Me.C_Address.UseVisualStyleBackColor = True
        '
        'C_Birthday
        '
        Me.C_Birthday.AutoSize = True
        Me.C_Birthday.Location = New System.Drawing.Point(18, 60)
        Me.C_Birthday.Name = "C_Birthday"
        Me.C_Birthday.Size = New System.Drawing.Size(64, 17)
        Me.C_Birthday.TabIndex = 18
        Me.C_Birthday.Text = "Birthday"
        Me.C_Birthday.UseVisualStyleBackColor = True
        '
        'C_Anniversary
        '
        Me.C_Anniversary.AutoSize = True
        Me.C_Anniversary.Location = New System.Drawing.Point(18, 93)
        Me.C_Anniversary.Name = "C_Anniversary"
        Me.C_Anniversary.Size = New System.Drawing.Size(81, 17)
        Me.C_Anniversary.TabIndex = 19
        Me.C_Anniversary.Text = "Anniversary"
        Me.C_Anniversary.UseVisualStyleBackColor = True
        '
        'C_Job
        '
        Me.C_Job.AutoSize = True
        Me.C_Job.Location = New System.Drawing.Point(18, 125)
        Me.C_Job.Name = "C_Job"
        Me.C_Job.Size = New System.Drawing.Size(66, 17)
        Me.C_Job.TabIndex = 2
        Me.C_Job.Text = "Job Title"
        Me.C_Job.UseVisualStyleBackColor = True
        '
        'C_Note
        '
        Me.C_Note.AutoSize = True
        Me.C_Note.Location = New System.Drawing.Point(18, 249)
        Me.C_Note.Name = "C_Note"
        Me.C_Note.Size = New System.Drawing.Size(49, 17)
        Me.C_Note.TabIndex = 20
        Me.C_Note.Text = "Note"
        Me.C_Note.UseVisualStyleBackColor = True
        '
        'C_URL
        '
        Me.C_URL.AutoSize = True
        Me.C_URL.Location = New System.Drawing.Point(18, 217)
        Me.C_URL.Name = "C_URL"
        Me.C_URL.Size = New System.Drawing.Size(90, 17)
        Me.C_URL.TabIndex = 16
        Me.C_URL.Text = "URL Website"
        Me.C_URL.UseVisualStyleBackColor = True
        '
        'C_Organization
        '
        Me.C_Organization.AutoSize = True
        Me.C_Organization.Location = New System.Drawing.Point(18, 157)
        Me.C_Organization.Name = "C_Organization"
        Me.C_Organization.Size = New System.Drawing.Size(85, 17)
        Me.C_Organization.TabIndex = 1
        Me.C_Organization.Text = "Organization"
        Me.C_Organization.UseVisualStyleBackColor = True
        '
        'C_Email
        '
        Me.C_Email.AutoSize = True
        Me.C_Email.Location = New System.Drawing.Point(18, 187)
        Me.C_Email.Name = "C_Email"
        Me.C_Email.Size = New System.Drawing.Size(51, 17)
        Me.C_Email.TabIndex = 15
        Me.C_Email.Text = "Email"
        Me.C_Email.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.C_Mobile)
        Me.GroupBox3.Controls.Add(Me.C_Telephone)
        Me.GroupBox3.Controls.Add(Me.C_Assistant_Number)
        Me.GroupBox3.Controls.Add(Me.C_Car)
        Me.GroupBox3.Controls.Add(Me.C_Fax)
        Me.GroupBox3.Controls.Add(Me.C_Internet)
        Me.GroupBox3.Controls.Add(Me.C_Video)
        Me.GroupBox3.Controls.Add(Me.C_Pager)
        Me.GroupBox3.Controls.Add(Me.C_Share)
        Me.GroupBox3.Location = New System.Drawing.Point(230, 25)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(152, 310)
        Me.GroupBox3.TabIndex = 23
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Contact Numbers"
        '
        'C_Mobile
        '
        Me.C_Mobile.AutoSize = True
        Me.C_Mobile.Location = New System.Drawing.Point(20, 29)
        Me.C_Mobile.Name = "C_Mobile"
        Me.C_Mobile.Size = New System.Drawing.Size(57, 17)
        Me.C_Mobile.TabIndex = 7
        Me.C_Mobile.Text = "Mobile"
        Me.C_Mobile.UseVisualStyleBackColor = True
        '
        'C_Telephone
        '
        Me.C_Telephone.AutoSize = True
        Me.C_Telephone.Location = New System.Drawing.Point(20, 60)
        Me.C_Telephone.Name = "C_Telephone"
        Me.C_Telephone.Size = New System.Drawing.Size(77, 17)
        Me.C_Telephone.TabIndex = 6
        Me.C_Telephone.Text = "Telephone"
        Me.C_Telephone.UseVisualStyleBackColor = True
        '
        'C_Assistant_Number
        '
        Me.C_Assistant_Number.AutoSize = True
        Me.C_Assistant_Number.Location = New System.Drawing.Point(20, 93)
        Me.C_Assistant_Number.Name = "C_Assistant_Number"
        Me.C_Assistant_Number.Size = New System.Drawing.Size(108, 17)
        Me.C_Assistant_Number.TabIndex = 21
        Me.C_Assistant_Number.Text = "Assistant Number"
        Me.C_Assistant_Number.UseVisualStyleBackColor = True
        '
        'C_Car
        '
        Me.C_Car.AutoSize = True
        Me.C_Car.Location = New System.Drawing.Point(21, 279)
        Me.C_Car.Name = "C_Car"
        Me.C_Car.Size = New System.Drawing.Size(76, 17)
        Me.C_Car.TabIndex = 9
        Me.C_Car.Text = "Car Phone"
        Me.C_Car.UseVisualStyleBackColor = True
        '
        'C_Fax
        '
        Me.C_Fax.AutoSize = True
        Me.C_Fax.Location = New System.Drawing.Point(20, 187)
        Me.C_Fax.Name = "C_Fax"
        Me.C_Fax.Size = New System.Drawing.Size(43, 17)
        Me.C_Fax.TabIndex = 11
        Me.C_Fax.Text = "Fax"
        Me.C_Fax.UseVisualStyleBackColor = True
        '
        'C_Internet
        '
        Me.C_Internet.AutoSize = True
        Me.C_Internet.Location = New System.Drawing.Point(20, 125)
        Me.C_Internet.Name = "C_Internet"
        Me.C_Internet.Size = New System.Drawing.Size(116, 17)
        Me.C_Internet.TabIndex = 10
        Me.C_Internet.Text = "Internet Telephone"
        Me.C_Internet.UseVisualStyleBackColor = True
        '
        'C_Video
        '
        Me.C_Video.AutoSize = True
        Me.C_Video.Location = New System.Drawing.Point(20, 157)
        Me.C_Video.Name = "C_Video"
        Me.C_Video.Size = New System.Drawing.Size(73, 17)
        Me.C_Video.TabIndex = 8
        Me.C_Video.Text = "Video Call"
        Me.C_Video.UseVisualStyleBackColor = True
        '
        'C_Pager
        '
        Me.C_Pager.AutoSize = True
        Me.C_Pager.Location = New System.Drawing.Point(20, 217)
        Me.C_Pager.Name = "C_Pager"
        Me.C_Pager.Size = New System.Drawing.Size(54, 17)
        Me.C_Pager.TabIndex = 12
        Me.C_Pager.Text = "Pager"
        Me.C_Pager.UseVisualStyleBackColor = True
        '
        'C_Share
        '
        Me.C_Share.AutoSize = True
        Me.C_Share.Location = New System.Drawing.Point(20, 249)
        Me.C_Share.Name = "C_Share"
        Me.C_Share.Size = New System.Drawing.Size(84, 17)
        Me.C_Share.TabIndex = 13
        Me.C_Share.Text = "Share Video"
        Me.C_Share.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.C_Name)
        Me.GroupBox2.Controls.Add(Me.C_Spouse)
        Me.GroupBox2.Controls.Add(Me.C_Assistant_Name)
        Me.GroupBox2.Controls.Add(Me.C_Nick)
        Me.GroupBox2.Location = New System.Drawing.Point(26, 25)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(188, 168)
        Me.GroupBox2.TabIndex = 22
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Name"
        '
        'C_Name
        '
        Me.C_Name.AutoSize = True
        Me.C_Name.Location = New System.Drawing.Point(18, 29)
        Me.C_Name.Name = "C_Name"
        Me.C_Name.Size = New System.Drawing.Size(54, 17)
        Me.C_Name.TabIndex = 0
        Me.C_Name.Text = "Name"
        Me.C_Name.UseVisualStyleBackColor = True
        '
        'C_Spouse
        '
        Me.C_Spouse.AutoSize = True
        Me.C_Spouse.Location = New System.Drawing.Point(18, 93)
        Me.C_Spouse.Name = "C_Spouse"
        Me.C_Spouse.Size = New System.Drawing.Size(160, 17)
        Me.C_Spouse.TabIndex = 5
        Me.C_Spouse.Text = "Spouse and Children Names"
        Me.C_Spouse.UseVisualStyleBackColor = True
        '
        'C_Assistant_Name
        '
        Me.C_Assistant_Name.AutoSize = True
        Me.C_Assistant_Name.Location = New System.Drawing.Point(19, 125)
        Me.C_Assistant_Name.Name = "C_Assistant_Name"
        Me.C_Assistant_Name.Size = New System.Drawing.Size(102, 17)
        Me.C_Assistant_Name.TabIndex = 4
        Me.C_Assistant_Name.Text = "Assistant Name "
        Me.C_Assistant_Name.UseVisualStyleBackColor = True
        '
        'C_Nick
        '
        Me.C_Nick.AutoSize = True
        Me.C_Nick.Location = New System.Drawing.Point(18, 60)
        Me.C_Nick.Name = "C_Nick"
        Me.C_Nick.Size = New System.Drawing.Size(74, 17)
        Me.C_Nick.TabIndex = 3
        Me.C_Nick.Text = "Nickname"
        Me.C_Nick.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(649, 386)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Free VCF to Excel xlsx Converter Version 2.1"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents C_Car As System.Windows.Forms.CheckBox
    Friend WithEvents C_Video As System.Windows.Forms.CheckBox
    Friend WithEvents C_Mobile As System.Windows.Forms.CheckBox
    Friend WithEvents C_Telephone As System.Windows.Forms.CheckBox
    Friend WithEvents C_Spouse As System.Windows.Forms.CheckBox
    Friend WithEvents C_Assistant_Name As System.Windows.Forms.CheckBox
    Friend WithEvents C_Nick As System.Windows.Forms.CheckBox
    Friend WithEvents C_Job As System.Windows.Forms.CheckBox
    Friend WithEvents C_Organization As System.Windows.Forms.CheckBox
    Friend WithEvents C_Name As System.Windows.Forms.CheckBox
    Friend WithEvents C_Note As System.Windows.Forms.CheckBox
    Friend WithEvents C_Anniversary As System.Windows.Forms.CheckBox
    Friend WithEvents C_Birthday As System.Windows.Forms.CheckBox
    Friend WithEvents C_Address As System.Windows.Forms.CheckBox
    Friend WithEvents C_URL As System.Windows.Forms.CheckBox
    Friend WithEvents C_Email As System.Windows.Forms.CheckBox
    Friend WithEvents C_Share As System.Windows.Forms.CheckBox
    Friend WithEvents C_Pager As System.Windows.Forms.CheckBox
    Friend WithEvents C_Fax As System.Windows.Forms.CheckBox
    Friend WithEvents C_Internet As System.Windows.Forms.CheckBox
    Friend WithEvents C_Assistant_Number As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents C_Select_All As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label

End Class
