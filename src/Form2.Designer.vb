<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Mod_Name = New System.Windows.Forms.TextBox()
        Me.Mod_Author = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Mod_Version = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Mod_GameVersion = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Mod_UpdateCheck = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Mod_UpdateDownload = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Mod_WebLink = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Mod_Description = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Mod_DateCreated = New System.Windows.Forms.DateTimePicker()
        Me.Mod_DateUpdated = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Mod_Icon = New System.Windows.Forms.PictureBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Mod_ResModsPath = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Mod_RevisionHistoryPath = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Mod_ImagePath = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Mod_SecondGroup = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Mod_SecondGroup2 = New System.Windows.Forms.ComboBox()
        Me.Mod_Group = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Mod_HelpPath = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        CType(Me.Mod_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(198, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Выбрать мод для изменения..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Название"
        '
        'Mod_Name
        '
        Me.Mod_Name.Location = New System.Drawing.Point(151, 13)
        Me.Mod_Name.Name = "Mod_Name"
        Me.Mod_Name.Size = New System.Drawing.Size(279, 20)
        Me.Mod_Name.TabIndex = 2
        '
        'Mod_Author
        '
        Me.Mod_Author.Location = New System.Drawing.Point(151, 13)
        Me.Mod_Author.Name = "Mod_Author"
        Me.Mod_Author.Size = New System.Drawing.Size(279, 20)
        Me.Mod_Author.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Автор"
        '
        'Mod_Version
        '
        Me.Mod_Version.Location = New System.Drawing.Point(151, 39)
        Me.Mod_Version.Name = "Mod_Version"
        Me.Mod_Version.Size = New System.Drawing.Size(279, 20)
        Me.Mod_Version.TabIndex = 6
        Me.Mod_Version.Text = "1.0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Версия"
        '
        'Mod_GameVersion
        '
        Me.Mod_GameVersion.Location = New System.Drawing.Point(151, 39)
        Me.Mod_GameVersion.Name = "Mod_GameVersion"
        Me.Mod_GameVersion.Size = New System.Drawing.Size(68, 20)
        Me.Mod_GameVersion.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Нужная версия игры"
        '
        'Mod_UpdateCheck
        '
        Me.Mod_UpdateCheck.Location = New System.Drawing.Point(151, 19)
        Me.Mod_UpdateCheck.Name = "Mod_UpdateCheck"
        Me.Mod_UpdateCheck.Size = New System.Drawing.Size(360, 20)
        Me.Mod_UpdateCheck.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Проверка обновления"
        '
        'Mod_UpdateDownload
        '
        Me.Mod_UpdateDownload.Location = New System.Drawing.Point(151, 45)
        Me.Mod_UpdateDownload.Name = "Mod_UpdateDownload"
        Me.Mod_UpdateDownload.Size = New System.Drawing.Size(360, 20)
        Me.Mod_UpdateDownload.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(117, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Загрузка обновления"
        '
        'Mod_WebLink
        '
        Me.Mod_WebLink.Location = New System.Drawing.Point(151, 66)
        Me.Mod_WebLink.Name = "Mod_WebLink"
        Me.Mod_WebLink.Size = New System.Drawing.Size(360, 20)
        Me.Mod_WebLink.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 69)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(139, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Ссылка на страницу мода"
        '
        'Mod_Description
        '
        Me.Mod_Description.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Mod_Description.Location = New System.Drawing.Point(6, 19)
        Me.Mod_Description.Multiline = True
        Me.Mod_Description.Name = "Mod_Description"
        Me.Mod_Description.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Mod_Description.Size = New System.Drawing.Size(200, 424)
        Me.Mod_Description.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Создание"
        '
        'Mod_DateCreated
        '
        Me.Mod_DateCreated.Location = New System.Drawing.Point(151, 10)
        Me.Mod_DateCreated.Name = "Mod_DateCreated"
        Me.Mod_DateCreated.Size = New System.Drawing.Size(200, 20)
        Me.Mod_DateCreated.TabIndex = 19
        '
        'Mod_DateUpdated
        '
        Me.Mod_DateUpdated.Location = New System.Drawing.Point(151, 36)
        Me.Mod_DateUpdated.Name = "Mod_DateUpdated"
        Me.Mod_DateUpdated.Size = New System.Drawing.Size(200, 20)
        Me.Mod_DateUpdated.TabIndex = 21
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 42)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(126, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Последнее обновление"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(225, 37)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(205, 23)
        Me.Button2.TabIndex = 22
        Me.Button2.Text = "Вставить текущую версию игры"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(62, 13)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 27
        Me.Button3.Text = "Обзор..."
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button5.Location = New System.Drawing.Point(535, 509)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(212, 36)
        Me.Button5.TabIndex = 29
        Me.Button5.Text = "Сохранить мод"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Mod_Icon
        '
        Me.Mod_Icon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Mod_Icon.Location = New System.Drawing.Point(6, 13)
        Me.Mod_Icon.Name = "Mod_Icon"
        Me.Mod_Icon.Size = New System.Drawing.Size(50, 50)
        Me.Mod_Icon.TabIndex = 30
        Me.Mod_Icon.TabStop = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(436, 63)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.TabIndex = 33
        Me.Button6.Text = "Обзор..."
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Mod_ResModsPath
        '
        Me.Mod_ResModsPath.Location = New System.Drawing.Point(151, 65)
        Me.Mod_ResModsPath.Name = "Mod_ResModsPath"
        Me.Mod_ResModsPath.Size = New System.Drawing.Size(279, 20)
        Me.Mod_ResModsPath.TabIndex = 32
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 68)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(112, 13)
        Me.Label13.TabIndex = 31
        Me.Label13.Text = "Путь к файлам мода"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(436, 11)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 31
        Me.Button4.Text = "Обзор..."
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Mod_RevisionHistoryPath
        '
        Me.Mod_RevisionHistoryPath.Location = New System.Drawing.Point(151, 13)
        Me.Mod_RevisionHistoryPath.Name = "Mod_RevisionHistoryPath"
        Me.Mod_RevisionHistoryPath.Size = New System.Drawing.Size(279, 20)
        Me.Mod_RevisionHistoryPath.TabIndex = 30
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(103, 13)
        Me.Label11.TabIndex = 29
        Me.Label11.Text = "Список изменений"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(436, 11)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 23)
        Me.Button7.TabIndex = 39
        Me.Button7.Text = "Обзор..."
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Mod_ImagePath
        '
        Me.Mod_ImagePath.Location = New System.Drawing.Point(6, 13)
        Me.Mod_ImagePath.Name = "Mod_ImagePath"
        Me.Mod_ImagePath.Size = New System.Drawing.Size(424, 20)
        Me.Mod_ImagePath.TabIndex = 38
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Mod_UpdateCheck)
        Me.GroupBox1.Controls.Add(Me.Mod_UpdateDownload)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 346)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(517, 74)
        Me.GroupBox1.TabIndex = 34
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ссылки для обновления"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Mod_Version)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Mod_ResModsPath)
        Me.GroupBox2.Controls.Add(Me.Mod_Name)
        Me.GroupBox2.Controls.Add(Me.Button6)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 41)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(517, 95)
        Me.GroupBox2.TabIndex = 35
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Основное (обязательно к заполнению)"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Mod_SecondGroup)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Mod_SecondGroup2)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Mod_Group)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.Mod_WebLink)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.Mod_Author)
        Me.GroupBox3.Controls.Add(Me.Mod_GameVersion)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 142)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(517, 123)
        Me.GroupBox3.TabIndex = 36
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Дополнительно"
        '
        'Mod_SecondGroup
        '
        Me.Mod_SecondGroup.Location = New System.Drawing.Point(357, 92)
        Me.Mod_SecondGroup.Name = "Mod_SecondGroup"
        Me.Mod_SecondGroup.Size = New System.Drawing.Size(154, 20)
        Me.Mod_SecondGroup.TabIndex = 38
        Me.Mod_SecondGroup.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(290, 95)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 13)
        Me.Label8.TabIndex = 37
        Me.Label8.Text = "Подгруппа"
        Me.Label8.Visible = False
        '
        'Mod_SecondGroup2
        '
        Me.Mod_SecondGroup2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Mod_SecondGroup2.FormattingEnabled = True
        Me.Mod_SecondGroup2.Items.AddRange(New Object() {"Шкурки-Другое", "Шкурки-СССР", "Шкурки-Германия", "Шкурки-Франция", "Шкурки-Британия", "Шкурки-Китай"})
        Me.Mod_SecondGroup2.Location = New System.Drawing.Point(371, 92)
        Me.Mod_SecondGroup2.Name = "Mod_SecondGroup2"
        Me.Mod_SecondGroup2.Size = New System.Drawing.Size(140, 21)
        Me.Mod_SecondGroup2.TabIndex = 36
        Me.Mod_SecondGroup2.Visible = False
        '
        'Mod_Group
        '
        Me.Mod_Group.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Mod_Group.FormattingEnabled = True
        Me.Mod_Group.Items.AddRange(New Object() {"Разное", "Прицелы", "Панели", "Звуки", "Иконки", "Интерфейс", "Шкурки"})
        Me.Mod_Group.Location = New System.Drawing.Point(151, 92)
        Me.Mod_Group.Name = "Mod_Group"
        Me.Mod_Group.Size = New System.Drawing.Size(110, 21)
        Me.Mod_Group.TabIndex = 35
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 95)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(42, 13)
        Me.Label16.TabIndex = 34
        Me.Label16.Text = "Группа"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Mod_Description)
        Me.GroupBox4.Location = New System.Drawing.Point(535, 41)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(212, 456)
        Me.GroupBox4.TabIndex = 37
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Описание мода"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Button8)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.Mod_HelpPath)
        Me.GroupBox5.Controls.Add(Me.Button4)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.Mod_RevisionHistoryPath)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 426)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(517, 71)
        Me.GroupBox5.TabIndex = 38
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Текстовые приложения (TXT)"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(436, 37)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(75, 23)
        Me.Button8.TabIndex = 34
        Me.Button8.Text = "Обзор..."
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 42)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(67, 13)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "Инструкция"
        '
        'Mod_HelpPath
        '
        Me.Mod_HelpPath.Location = New System.Drawing.Point(151, 39)
        Me.Mod_HelpPath.Name = "Mod_HelpPath"
        Me.Mod_HelpPath.Size = New System.Drawing.Size(279, 20)
        Me.Mod_HelpPath.TabIndex = 33
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Button7)
        Me.GroupBox6.Controls.Add(Me.Mod_ImagePath)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 503)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(517, 42)
        Me.GroupBox6.TabIndex = 39
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Изображение (JPG)"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label9)
        Me.GroupBox7.Controls.Add(Me.Mod_DateUpdated)
        Me.GroupBox7.Controls.Add(Me.Label10)
        Me.GroupBox7.Controls.Add(Me.Mod_DateCreated)
        Me.GroupBox7.Location = New System.Drawing.Point(12, 271)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(368, 69)
        Me.GroupBox7.TabIndex = 40
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Даты"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Mod_Icon)
        Me.GroupBox8.Controls.Add(Me.Button3)
        Me.GroupBox8.Location = New System.Drawing.Point(386, 271)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(143, 69)
        Me.GroupBox8.TabIndex = 41
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Иконка (PNG 48*48)"
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(758, 551)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form2"
        Me.Text = "WoT Mod Manager Packer"
        CType(Me.Mod_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Mod_Name As System.Windows.Forms.TextBox
    Friend WithEvents Mod_Author As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Mod_Version As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Mod_GameVersion As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Mod_UpdateCheck As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Mod_UpdateDownload As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Mod_WebLink As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Mod_Description As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Mod_DateCreated As System.Windows.Forms.DateTimePicker
    Friend WithEvents Mod_DateUpdated As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Mod_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Mod_ResModsPath As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Mod_RevisionHistoryPath As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Mod_ImagePath As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Mod_HelpPath As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Mod_Group As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Mod_SecondGroup2 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Mod_SecondGroup As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
