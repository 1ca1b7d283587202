<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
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

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkDropSyslog = New System.Windows.Forms.CheckBox()
        Me.btnPathDB = New System.Windows.Forms.Button()
        Me.txtDataServerName = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtPortPostgre = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cbServerType = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtUserPassword = New System.Windows.Forms.TextBox()
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.txtServerName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtSystemID = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSarea = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblIO = New System.Windows.Forms.Label()
        Me.lblZrepNo = New System.Windows.Forms.Label()
        Me.lblWorkdayID = New System.Windows.Forms.Label()
        Me.lblSessID = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtServerDBName = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkFBDB = New System.Windows.Forms.CheckBox()
        Me.btnPathFBDB = New System.Windows.Forms.Button()
        Me.txtDBPassword = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtDBUser = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtDBName = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblDelText = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.chkExceptPackPRC = New System.Windows.Forms.CheckBox()
        Me.chkDelPackPRC = New System.Windows.Forms.CheckBox()
        Me.chkDelSalesData = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtLastInput = New System.Windows.Forms.TextBox()
        Me.txtLastZRep = New System.Windows.Forms.TextBox()
        Me.txtLastWorkDay = New System.Windows.Forms.TextBox()
        Me.txtLastSess = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblUpdMessage = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.lblNewIO = New System.Windows.Forms.Label()
        Me.lblNewZrepNo = New System.Windows.Forms.Label()
        Me.lblNewWorkDayID = New System.Windows.Forms.Label()
        Me.lblNewSessID = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.lblResultSyslog = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(816, 395)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage1.Size = New System.Drawing.Size(808, 366)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Подключение к СД"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(680, 313)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(117, 43)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Далее"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkDropSyslog)
        Me.GroupBox1.Controls.Add(Me.btnPathDB)
        Me.GroupBox1.Controls.Add(Me.txtDataServerName)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.txtPortPostgre)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.cbServerType)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.txtUserPassword)
        Me.GroupBox1.Controls.Add(Me.txtUserName)
        Me.GroupBox1.Controls.Add(Me.txtServerName)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 7)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(789, 298)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "DataServer"
        '
        'chkDropSyslog
        '
        Me.chkDropSyslog.AutoSize = True
        Me.chkDropSyslog.Location = New System.Drawing.Point(16, 270)
        Me.chkDropSyslog.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkDropSyslog.Name = "chkDropSyslog"
        Me.chkDropSyslog.Size = New System.Drawing.Size(120, 21)
        Me.chkDropSyslog.TabIndex = 2
        Me.chkDropSyslog.Text = "Сброс Syslog "
        Me.chkDropSyslog.UseVisualStyleBackColor = True
        '
        'btnPathDB
        '
        Me.btnPathDB.Location = New System.Drawing.Point(736, 91)
        Me.btnPathDB.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPathDB.Name = "btnPathDB"
        Me.btnPathDB.Size = New System.Drawing.Size(45, 28)
        Me.btnPathDB.TabIndex = 9
        Me.btnPathDB.Text = "..."
        Me.btnPathDB.UseVisualStyleBackColor = True
        '
        'txtDataServerName
        '
        Me.txtDataServerName.Location = New System.Drawing.Point(164, 94)
        Me.txtDataServerName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDataServerName.Name = "txtDataServerName"
        Me.txtDataServerName.Size = New System.Drawing.Size(280, 22)
        Me.txtDataServerName.TabIndex = 7
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(12, 97)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(128, 17)
        Me.Label21.TabIndex = 8
        Me.Label21.Text = "Имя базы данных:"
        '
        'txtPortPostgre
        '
        Me.txtPortPostgre.Location = New System.Drawing.Point(528, 62)
        Me.txtPortPostgre.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtPortPostgre.Name = "txtPortPostgre"
        Me.txtPortPostgre.Size = New System.Drawing.Size(93, 22)
        Me.txtPortPostgre.TabIndex = 6
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(473, 65)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(45, 17)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "Порт:"
        '
        'cbServerType
        '
        Me.cbServerType.FormattingEnabled = True
        Me.cbServerType.Location = New System.Drawing.Point(165, 25)
        Me.cbServerType.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbServerType.Name = "cbServerType"
        Me.cbServerType.Size = New System.Drawing.Size(275, 24)
        Me.cbServerType.TabIndex = 4
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(12, 25)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(79, 17)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "Тип СУБД:"
        '
        'txtUserPassword
        '
        Me.txtUserPassword.Location = New System.Drawing.Point(165, 166)
        Me.txtUserPassword.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtUserPassword.Name = "txtUserPassword"
        Me.txtUserPassword.Size = New System.Drawing.Size(128, 22)
        Me.txtUserPassword.TabIndex = 2
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(165, 134)
        Me.txtUserName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(128, 22)
        Me.txtUserName.TabIndex = 1
        '
        'txtServerName
        '
        Me.txtServerName.Location = New System.Drawing.Point(164, 62)
        Me.txtServerName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtServerName.Name = "txtServerName"
        Me.txtServerName.Size = New System.Drawing.Size(280, 22)
        Me.txtServerName.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 170)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Пароль:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 138)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Пользователь"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 65)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(139, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Сервер баз данных:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button2)
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage2.Size = New System.Drawing.Size(808, 366)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Идентификация"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(555, 313)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(117, 43)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Назад"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(680, 313)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(117, 43)
        Me.Button3.TabIndex = 0
        Me.Button3.Text = "Далее"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtSystemID)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtSarea)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 7)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(787, 298)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Торговая площадка и система:"
        '
        'txtSystemID
        '
        Me.txtSystemID.Location = New System.Drawing.Point(165, 66)
        Me.txtSystemID.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSystemID.Name = "txtSystemID"
        Me.txtSystemID.Size = New System.Drawing.Size(64, 22)
        Me.txtSystemID.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 70)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(98, 17)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Номер кассы:"
        '
        'txtSarea
        '
        Me.txtSarea.Location = New System.Drawing.Point(165, 34)
        Me.txtSarea.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSarea.Name = "txtSarea"
        Me.txtSarea.Size = New System.Drawing.Size(64, 22)
        Me.txtSarea.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 38)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(143, 17)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Торговая площадка:"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Button5)
        Me.TabPage3.Controls.Add(Me.Button4)
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage3.Size = New System.Drawing.Size(808, 366)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Получение данных"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(680, 313)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(117, 43)
        Me.Button5.TabIndex = 0
        Me.Button5.Text = "Далее"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(559, 313)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(117, 43)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "Назад"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblIO)
        Me.GroupBox3.Controls.Add(Me.lblZrepNo)
        Me.GroupBox3.Controls.Add(Me.lblWorkdayID)
        Me.GroupBox3.Controls.Add(Me.lblSessID)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 7)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox3.Size = New System.Drawing.Size(789, 298)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Полученные параметры:"
        '
        'lblIO
        '
        Me.lblIO.AutoSize = True
        Me.lblIO.Location = New System.Drawing.Point(408, 142)
        Me.lblIO.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblIO.Name = "lblIO"
        Me.lblIO.Size = New System.Drawing.Size(32, 17)
        Me.lblIO.TabIndex = 15
        Me.lblIO.Text = "___"
        '
        'lblZrepNo
        '
        Me.lblZrepNo.AutoSize = True
        Me.lblZrepNo.Location = New System.Drawing.Point(408, 106)
        Me.lblZrepNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblZrepNo.Name = "lblZrepNo"
        Me.lblZrepNo.Size = New System.Drawing.Size(32, 17)
        Me.lblZrepNo.TabIndex = 14
        Me.lblZrepNo.Text = "___"
        '
        'lblWorkdayID
        '
        Me.lblWorkdayID.AutoSize = True
        Me.lblWorkdayID.Location = New System.Drawing.Point(408, 70)
        Me.lblWorkdayID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblWorkdayID.Name = "lblWorkdayID"
        Me.lblWorkdayID.Size = New System.Drawing.Size(32, 17)
        Me.lblWorkdayID.TabIndex = 13
        Me.lblWorkdayID.Text = "___"
        '
        'lblSessID
        '
        Me.lblSessID.AutoSize = True
        Me.lblSessID.Location = New System.Drawing.Point(408, 38)
        Me.lblSessID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSessID.Name = "lblSessID"
        Me.lblSessID.Size = New System.Drawing.Size(32, 17)
        Me.lblSessID.TabIndex = 12
        Me.lblSessID.Text = "___"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 142)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(172, 17)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "№ последнего внесения:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 106)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(198, 17)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Последний номер  Z-отчёта:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 70)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(198, 17)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Последний рабочий день №:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 38)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(147, 17)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Последняя смена №:"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox4)
        Me.TabPage4.Controls.Add(Me.Button6)
        Me.TabPage4.Controls.Add(Me.Button7)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage4.Size = New System.Drawing.Size(808, 366)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Подключение к CashDesk"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtServerDBName)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.chkFBDB)
        Me.GroupBox4.Controls.Add(Me.btnPathFBDB)
        Me.GroupBox4.Controls.Add(Me.txtDBPassword)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.txtDBUser)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.txtDBName)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 7)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Size = New System.Drawing.Size(789, 298)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Параметры подключения к CashDesk:"
        '
        'txtServerDBName
        '
        Me.txtServerDBName.Location = New System.Drawing.Point(125, 59)
        Me.txtServerDBName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtServerDBName.Name = "txtServerDBName"
        Me.txtServerDBName.Size = New System.Drawing.Size(315, 22)
        Me.txtServerDBName.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 63)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(84, 17)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Сервер БД:"
        '
        'chkFBDB
        '
        Me.chkFBDB.AutoSize = True
        Me.chkFBDB.Checked = True
        Me.chkFBDB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFBDB.Location = New System.Drawing.Point(11, 23)
        Me.chkFBDB.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkFBDB.Name = "chkFBDB"
        Me.chkFBDB.Size = New System.Drawing.Size(78, 21)
        Me.chkFBDB.TabIndex = 0
        Me.chkFBDB.Text = "Firebird"
        Me.chkFBDB.UseVisualStyleBackColor = True
        '
        'btnPathFBDB
        '
        Me.btnPathFBDB.Location = New System.Drawing.Point(736, 89)
        Me.btnPathFBDB.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPathFBDB.Name = "btnPathFBDB"
        Me.btnPathFBDB.Size = New System.Drawing.Size(45, 28)
        Me.btnPathFBDB.TabIndex = 3
        Me.btnPathFBDB.Text = "..."
        Me.btnPathFBDB.UseVisualStyleBackColor = True
        '
        'txtDBPassword
        '
        Me.txtDBPassword.Location = New System.Drawing.Point(125, 155)
        Me.txtDBPassword.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDBPassword.Name = "txtDBPassword"
        Me.txtDBPassword.Size = New System.Drawing.Size(192, 22)
        Me.txtDBPassword.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(7, 159)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(61, 17)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Пароль:"
        '
        'txtDBUser
        '
        Me.txtDBUser.Location = New System.Drawing.Point(125, 123)
        Me.txtDBUser.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDBUser.Name = "txtDBUser"
        Me.txtDBUser.Size = New System.Drawing.Size(192, 22)
        Me.txtDBUser.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 127)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(105, 17)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Пользователь:"
        '
        'txtDBName
        '
        Me.txtDBName.Location = New System.Drawing.Point(125, 91)
        Me.txtDBName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDBName.Name = "txtDBName"
        Me.txtDBName.Size = New System.Drawing.Size(601, 22)
        Me.txtDBName.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 95)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 17)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "База данных:"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(680, 313)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(117, 43)
        Me.Button6.TabIndex = 1
        Me.Button6.Text = "Далее"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(559, 313)
        Me.Button7.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(117, 43)
        Me.Button7.TabIndex = 2
        Me.Button7.Text = "Назад"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label20)
        Me.TabPage5.Controls.Add(Me.lblDelText)
        Me.TabPage5.Controls.Add(Me.GroupBox7)
        Me.TabPage5.Controls.Add(Me.GroupBox5)
        Me.TabPage5.Controls.Add(Me.lblUpdMessage)
        Me.TabPage5.Controls.Add(Me.Button8)
        Me.TabPage5.Controls.Add(Me.Button9)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage5.Size = New System.Drawing.Size(808, 366)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Обновление данных"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(8, 250)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(0, 17)
        Me.Label20.TabIndex = 23
        '
        'lblDelText
        '
        Me.lblDelText.AutoSize = True
        Me.lblDelText.Location = New System.Drawing.Point(8, 215)
        Me.lblDelText.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDelText.Name = "lblDelText"
        Me.lblDelText.Size = New System.Drawing.Size(0, 17)
        Me.lblDelText.TabIndex = 22
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chkExceptPackPRC)
        Me.GroupBox7.Controls.Add(Me.chkDelPackPRC)
        Me.GroupBox7.Controls.Add(Me.chkDelSalesData)
        Me.GroupBox7.Location = New System.Drawing.Point(365, 7)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox7.Size = New System.Drawing.Size(432, 174)
        Me.GroupBox7.TabIndex = 21
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Удаление данных"
        '
        'chkExceptPackPRC
        '
        Me.chkExceptPackPRC.AutoSize = True
        Me.chkExceptPackPRC.Enabled = False
        Me.chkExceptPackPRC.Location = New System.Drawing.Point(40, 90)
        Me.chkExceptPackPRC.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkExceptPackPRC.Name = "chkExceptPackPRC"
        Me.chkExceptPackPRC.Size = New System.Drawing.Size(165, 21)
        Me.chkExceptPackPRC.TabIndex = 28
        Me.chkExceptPackPRC.Text = "Исключить PackPRC"
        Me.chkExceptPackPRC.UseVisualStyleBackColor = True
        '
        'chkDelPackPRC
        '
        Me.chkDelPackPRC.AutoSize = True
        Me.chkDelPackPRC.Location = New System.Drawing.Point(8, 60)
        Me.chkDelPackPRC.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkDelPackPRC.Name = "chkDelPackPRC"
        Me.chkDelPackPRC.Size = New System.Drawing.Size(283, 21)
        Me.chkDelPackPRC.TabIndex = 27
        Me.chkDelPackPRC.Text = "Очистить справочник цен  и привязок"
        Me.chkDelPackPRC.UseVisualStyleBackColor = True
        '
        'chkDelSalesData
        '
        Me.chkDelSalesData.AutoSize = True
        Me.chkDelSalesData.Location = New System.Drawing.Point(8, 28)
        Me.chkDelSalesData.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkDelSalesData.Name = "chkDelSalesData"
        Me.chkDelSalesData.Size = New System.Drawing.Size(235, 21)
        Me.chkDelSalesData.TabIndex = 26
        Me.chkDelSalesData.Text = "Очистить справочники продаж"
        Me.chkDelSalesData.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtLastInput)
        Me.GroupBox5.Controls.Add(Me.txtLastZRep)
        Me.GroupBox5.Controls.Add(Me.txtLastWorkDay)
        Me.GroupBox5.Controls.Add(Me.txtLastSess)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Location = New System.Drawing.Point(4, 7)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox5.Size = New System.Drawing.Size(353, 174)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Вставка данных в PKHOLDER:"
        '
        'txtLastInput
        '
        Me.txtLastInput.Location = New System.Drawing.Point(227, 128)
        Me.txtLastInput.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtLastInput.Name = "txtLastInput"
        Me.txtLastInput.Size = New System.Drawing.Size(56, 22)
        Me.txtLastInput.TabIndex = 3
        '
        'txtLastZRep
        '
        Me.txtLastZRep.Location = New System.Drawing.Point(227, 92)
        Me.txtLastZRep.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtLastZRep.Name = "txtLastZRep"
        Me.txtLastZRep.Size = New System.Drawing.Size(56, 22)
        Me.txtLastZRep.TabIndex = 2
        '
        'txtLastWorkDay
        '
        Me.txtLastWorkDay.Location = New System.Drawing.Point(227, 57)
        Me.txtLastWorkDay.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtLastWorkDay.Name = "txtLastWorkDay"
        Me.txtLastWorkDay.Size = New System.Drawing.Size(56, 22)
        Me.txtLastWorkDay.TabIndex = 1
        '
        'txtLastSess
        '
        Me.txtLastSess.Location = New System.Drawing.Point(227, 25)
        Me.txtLastSess.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtLastSess.Name = "txtLastSess"
        Me.txtLastSess.Size = New System.Drawing.Size(56, 22)
        Me.txtLastSess.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 132)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(172, 17)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "№ последнего внесения:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 96)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(198, 17)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "Последний номер  Z-отчёта:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 60)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(198, 17)
        Me.Label16.TabIndex = 21
        Me.Label16.Text = "Последний рабочий день №:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(8, 28)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(147, 17)
        Me.Label17.TabIndex = 20
        Me.Label17.Text = "Последняя смена №:"
        '
        'lblUpdMessage
        '
        Me.lblUpdMessage.AutoSize = True
        Me.lblUpdMessage.Location = New System.Drawing.Point(8, 185)
        Me.lblUpdMessage.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUpdMessage.Name = "lblUpdMessage"
        Me.lblUpdMessage.Size = New System.Drawing.Size(715, 17)
        Me.lblUpdMessage.TabIndex = 20
        Me.lblUpdMessage.Text = "После нажатия кнопки ""Далее"" произойдёт вставка данных в таблицу PKHOLDER базы дан" & _
    "ных CashDesk,"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(680, 313)
        Me.Button8.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(117, 43)
        Me.Button8.TabIndex = 1
        Me.Button8.Text = "Далее"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(559, 313)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(117, 43)
        Me.Button9.TabIndex = 2
        Me.Button9.Text = "Назад"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GroupBox6)
        Me.TabPage6.Controls.Add(Me.Button10)
        Me.TabPage6.Controls.Add(Me.Button11)
        Me.TabPage6.Location = New System.Drawing.Point(4, 25)
        Me.TabPage6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage6.Size = New System.Drawing.Size(808, 366)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Проверка"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.lblResultSyslog)
        Me.GroupBox6.Controls.Add(Me.lblNewIO)
        Me.GroupBox6.Controls.Add(Me.lblNewZrepNo)
        Me.GroupBox6.Controls.Add(Me.lblNewWorkDayID)
        Me.GroupBox6.Controls.Add(Me.lblNewSessID)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.Label25)
        Me.GroupBox6.Controls.Add(Me.Label26)
        Me.GroupBox6.Location = New System.Drawing.Point(4, 7)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox6.Size = New System.Drawing.Size(789, 298)
        Me.GroupBox6.TabIndex = 10
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Вставленные параметры:"
        '
        'lblNewIO
        '
        Me.lblNewIO.AutoSize = True
        Me.lblNewIO.Location = New System.Drawing.Point(408, 142)
        Me.lblNewIO.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNewIO.Name = "lblNewIO"
        Me.lblNewIO.Size = New System.Drawing.Size(32, 17)
        Me.lblNewIO.TabIndex = 15
        Me.lblNewIO.Text = "___"
        '
        'lblNewZrepNo
        '
        Me.lblNewZrepNo.AutoSize = True
        Me.lblNewZrepNo.Location = New System.Drawing.Point(408, 106)
        Me.lblNewZrepNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNewZrepNo.Name = "lblNewZrepNo"
        Me.lblNewZrepNo.Size = New System.Drawing.Size(32, 17)
        Me.lblNewZrepNo.TabIndex = 14
        Me.lblNewZrepNo.Text = "___"
        '
        'lblNewWorkDayID
        '
        Me.lblNewWorkDayID.AutoSize = True
        Me.lblNewWorkDayID.Location = New System.Drawing.Point(408, 70)
        Me.lblNewWorkDayID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNewWorkDayID.Name = "lblNewWorkDayID"
        Me.lblNewWorkDayID.Size = New System.Drawing.Size(32, 17)
        Me.lblNewWorkDayID.TabIndex = 13
        Me.lblNewWorkDayID.Text = "___"
        '
        'lblNewSessID
        '
        Me.lblNewSessID.AutoSize = True
        Me.lblNewSessID.Location = New System.Drawing.Point(408, 38)
        Me.lblNewSessID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNewSessID.Name = "lblNewSessID"
        Me.lblNewSessID.Size = New System.Drawing.Size(32, 17)
        Me.lblNewSessID.TabIndex = 12
        Me.lblNewSessID.Text = "___"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(8, 142)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(172, 17)
        Me.Label23.TabIndex = 11
        Me.Label23.Text = "№ последнего внесения:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(8, 106)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(198, 17)
        Me.Label24.TabIndex = 9
        Me.Label24.Text = "Последний номер  Z-отчёта:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(8, 70)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(198, 17)
        Me.Label25.TabIndex = 6
        Me.Label25.Text = "Последний рабочий день №:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(8, 38)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(147, 17)
        Me.Label26.TabIndex = 4
        Me.Label26.Text = "Последняя смена №:"
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(680, 313)
        Me.Button10.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(117, 43)
        Me.Button10.TabIndex = 0
        Me.Button10.Text = "Завершить"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(559, 313)
        Me.Button11.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(117, 43)
        Me.Button11.TabIndex = 1
        Me.Button11.Text = "Назад"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'lblResultSyslog
        '
        Me.lblResultSyslog.AutoSize = True
        Me.lblResultSyslog.Location = New System.Drawing.Point(17, 267)
        Me.lblResultSyslog.Name = "lblResultSyslog"
        Me.lblResultSyslog.Size = New System.Drawing.Size(0, 17)
        Me.lblResultSyslog.TabIndex = 16
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(819, 410)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ReplaceDB"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtUserPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents txtServerName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSystemID As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSarea As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblIO As System.Windows.Forms.Label
    Friend WithEvents lblZrepNo As System.Windows.Forms.Label
    Friend WithEvents lblWorkdayID As System.Windows.Forms.Label
    Friend WithEvents lblSessID As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDBPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtDBUser As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtDBName As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnPathFBDB As System.Windows.Forms.Button
    Friend WithEvents chkFBDB As System.Windows.Forms.CheckBox
    Friend WithEvents txtServerDBName As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents lblUpdMessage As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtLastInput As System.Windows.Forms.TextBox
    Friend WithEvents txtLastZRep As System.Windows.Forms.TextBox
    Friend WithEvents txtLastWorkDay As System.Windows.Forms.TextBox
    Friend WithEvents txtLastSess As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lblNewIO As System.Windows.Forms.Label
    Friend WithEvents lblNewZrepNo As System.Windows.Forms.Label
    Friend WithEvents lblNewWorkDayID As System.Windows.Forms.Label
    Friend WithEvents lblNewSessID As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblDelText As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents chkDelPackPRC As System.Windows.Forms.CheckBox
    Friend WithEvents chkDelSalesData As System.Windows.Forms.CheckBox
    Friend WithEvents cbServerType As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtPortPostgre As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtDataServerName As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btnPathDB As System.Windows.Forms.Button
    Friend WithEvents chkExceptPackPRC As System.Windows.Forms.CheckBox
    Friend WithEvents chkDropSyslog As System.Windows.Forms.CheckBox
    Friend WithEvents lblResultSyslog As System.Windows.Forms.Label

End Class
