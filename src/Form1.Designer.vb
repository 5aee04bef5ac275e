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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ChangeWoTPathMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.MyModName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MyGameVersion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MyModsEnabled = New System.Windows.Forms.ToolStripStatusLabel()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ПосетитьТемуНаФорумеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ПроверитьОбновленияToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.HistoryMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.myListView = New System.Windows.Forms.ListView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ИзменитьПутьДоПапкиМодовToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.АвтоматическиПроверятьОбновленияПрограммыToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.АвтоматическиПроверятьОбновленияМодовToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConflictsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExceptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApplyModsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApplyModsAndGameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnapplyAllModsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DownloadModsUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ОткрытьРедакторМодовToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenModFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СпискиToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.УправлениеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ЗагрузитьИзИнтернетаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VertikalListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HorizontalListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowVersionsInMainViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ОбновитьСписокМодовToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MyGroupBox = New System.Windows.Forms.GroupBox()
        Me.btnModLink = New System.Windows.Forms.Button()
        Me.btnModHelp = New System.Windows.Forms.Button()
        Me.btnModHistory = New System.Windows.Forms.Button()
        Me.lbl_modInfo = New System.Windows.Forms.TextBox()
        Me.picMod = New System.Windows.Forms.PictureBox()
        Me.MyButtonEnabled = New System.Windows.Forms.Button()
        Me.lbl_modStatus = New System.Windows.Forms.Label()
        Me.Mod_Group = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.btnEnableAllMods = New System.Windows.Forms.Button()
        Me.btnDisableAllMods = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.MyGroupBox.SuspendLayout()
        CType(Me.picMod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChangeWoTPathMenuItem
        '
        Me.ChangeWoTPathMenuItem.Image = Global.WoT_Mod_Manager.My.Resources.Resources.wrench
        Me.ChangeWoTPathMenuItem.Name = "ChangeWoTPathMenuItem"
        resources.ApplyResources(Me.ChangeWoTPathMenuItem, "ChangeWoTPathMenuItem")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = Global.WoT_Mod_Manager.My.Resources.Resources.page_world
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MyModName, Me.MyGameVersion, Me.MyModsEnabled})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'MyModName
        '
        Me.MyModName.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.MyModName.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.MyModName.Name = "MyModName"
        resources.ApplyResources(Me.MyModName, "MyModName")
        Me.MyModName.Spring = True
        '
        'MyGameVersion
        '
        Me.MyGameVersion.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.MyGameVersion.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.MyGameVersion.Name = "MyGameVersion"
        resources.ApplyResources(Me.MyGameVersion, "MyGameVersion")
        '
        'MyModsEnabled
        '
        Me.MyModsEnabled.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.MyModsEnabled.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.MyModsEnabled.Name = "MyModsEnabled"
        resources.ApplyResources(Me.MyModsEnabled, "MyModsEnabled")
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ПосетитьТемуНаФорумеToolStripMenuItem, Me.ToolStripSeparator3, Me.HelpMenuItem, Me.ПроверитьОбновленияToolStripMenuItem, Me.ToolStripSeparator5, Me.HistoryMenuItem, Me.ToolStripMenuItem2})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        resources.ApplyResources(Me.HelpToolStripMenuItem, "HelpToolStripMenuItem")
        '
        'ПосетитьТемуНаФорумеToolStripMenuItem
        '
        Me.ПосетитьТемуНаФорумеToolStripMenuItem.Image = Global.WoT_Mod_Manager.My.Resources.Resources.page_world
        Me.ПосетитьТемуНаФорумеToolStripMenuItem.Name = "ПосетитьТемуНаФорумеToolStripMenuItem"
        resources.ApplyResources(Me.ПосетитьТемуНаФорумеToolStripMenuItem, "ПосетитьТемуНаФорумеToolStripMenuItem")
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.Name = "HelpMenuItem"
        resources.ApplyResources(Me.HelpMenuItem, "HelpMenuItem")
        '
        'ПроверитьОбновленияToolStripMenuItem
        '
        Me.ПроверитьОбновленияToolStripMenuItem.Image = Global.WoT_Mod_Manager.My.Resources.Resources.time_go
        Me.ПроверитьОбновленияToolStripMenuItem.Name = "ПроверитьОбновленияToolStripMenuItem"
        resources.ApplyResources(Me.ПроверитьОбновленияToolStripMenuItem, "ПроверитьОбновленияToolStripMenuItem")
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'HistoryMenuItem
        '
        Me.HistoryMenuItem.Name = "HistoryMenuItem"
        resources.ApplyResources(Me.HistoryMenuItem, "HistoryMenuItem")
        '
        'myListView
        '
        resources.ApplyResources(Me.myListView, "myListView")
        Me.myListView.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {CType(resources.GetObject("myListView.Groups"), System.Windows.Forms.ListViewGroup), CType(resources.GetObject("myListView.Groups1"), System.Windows.Forms.ListViewGroup), CType(resources.GetObject("myListView.Groups2"), System.Windows.Forms.ListViewGroup), CType(resources.GetObject("myListView.Groups3"), System.Windows.Forms.ListViewGroup), CType(resources.GetObject("myListView.Groups4"), System.Windows.Forms.ListViewGroup), CType(resources.GetObject("myListView.Groups5"), System.Windows.Forms.ListViewGroup), CType(resources.GetObject("myListView.Groups6"), System.Windows.Forms.ListViewGroup)})
        Me.myListView.HideSelection = False
        Me.myListView.LargeImageList = Me.ImageList1
        Me.myListView.MultiSelect = False
        Me.myListView.Name = "myListView"
        Me.myListView.SmallImageList = Me.ImageList1
        Me.myListView.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.myListView.UseCompatibleStateImageBehavior = False
        Me.myListView.View = System.Windows.Forms.View.Tile
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        resources.ApplyResources(Me.ImageList1, "ImageList1")
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangeWoTPathMenuItem, Me.ИзменитьПутьДоПапкиМодовToolStripMenuItem, Me.АвтоматическиПроверятьОбновленияПрограммыToolStripMenuItem, Me.АвтоматическиПроверятьОбновленияМодовToolStripMenuItem, Me.ConflictsMenuItem, Me.ExceptionsToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        resources.ApplyResources(Me.OptionsToolStripMenuItem, "OptionsToolStripMenuItem")
        '
        'ИзменитьПутьДоПапкиМодовToolStripMenuItem
        '
        resources.ApplyResources(Me.ИзменитьПутьДоПапкиМодовToolStripMenuItem, "ИзменитьПутьДоПапкиМодовToolStripMenuItem")
        Me.ИзменитьПутьДоПапкиМодовToolStripMenuItem.Name = "ИзменитьПутьДоПапкиМодовToolStripMenuItem"
        '
        'АвтоматическиПроверятьОбновленияПрограммыToolStripMenuItem
        '
        resources.ApplyResources(Me.АвтоматическиПроверятьОбновленияПрограммыToolStripMenuItem, "АвтоматическиПроверятьОбновленияПрограммыToolStripMenuItem")
        Me.АвтоматическиПроверятьОбновленияПрограммыToolStripMenuItem.Name = "АвтоматическиПроверятьОбновленияПрограммыToolStripMenuItem"
        '
        'АвтоматическиПроверятьОбновленияМодовToolStripMenuItem
        '
        resources.ApplyResources(Me.АвтоматическиПроверятьОбновленияМодовToolStripMenuItem, "АвтоматическиПроверятьОбновленияМодовToolStripMenuItem")
        Me.АвтоматическиПроверятьОбновленияМодовToolStripMenuItem.Name = "АвтоматическиПроверятьОбновленияМодовToolStripMenuItem"
        '
        'ConflictsMenuItem
        '
        Me.ConflictsMenuItem.Name = "ConflictsMenuItem"
        resources.ApplyResources(Me.ConflictsMenuItem, "ConflictsMenuItem")
        '
        'ExceptionsToolStripMenuItem
        '
        Me.ExceptionsToolStripMenuItem.Image = Global.WoT_Mod_Manager.My.Resources.Resources.lock_edit
        Me.ExceptionsToolStripMenuItem.Name = "ExceptionsToolStripMenuItem"
        resources.ApplyResources(Me.ExceptionsToolStripMenuItem, "ExceptionsToolStripMenuItem")
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.СпискиToolStripMenuItem, Me.ViewToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.HelpToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ApplyModsToolStripMenuItem, Me.ApplyModsAndGameToolStripMenuItem, Me.UnapplyAllModsToolStripMenuItem, Me.ToolStripSeparator2, Me.DownloadModsUpdatesToolStripMenuItem, Me.ToolStripSeparator6, Me.ОткрытьРедакторМодовToolStripMenuItem, Me.OpenModFolderToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        '
        'ApplyModsToolStripMenuItem
        '
        Me.ApplyModsToolStripMenuItem.Image = Global.WoT_Mod_Manager.My.Resources.Resources.accept
        Me.ApplyModsToolStripMenuItem.Name = "ApplyModsToolStripMenuItem"
        resources.ApplyResources(Me.ApplyModsToolStripMenuItem, "ApplyModsToolStripMenuItem")
        '
        'ApplyModsAndGameToolStripMenuItem
        '
        Me.ApplyModsAndGameToolStripMenuItem.Image = Global.WoT_Mod_Manager.My.Resources.Resources.controller
        Me.ApplyModsAndGameToolStripMenuItem.Name = "ApplyModsAndGameToolStripMenuItem"
        resources.ApplyResources(Me.ApplyModsAndGameToolStripMenuItem, "ApplyModsAndGameToolStripMenuItem")
        '
        'UnapplyAllModsToolStripMenuItem
        '
        Me.UnapplyAllModsToolStripMenuItem.Image = Global.WoT_Mod_Manager.My.Resources.Resources.cancel
        Me.UnapplyAllModsToolStripMenuItem.Name = "UnapplyAllModsToolStripMenuItem"
        resources.ApplyResources(Me.UnapplyAllModsToolStripMenuItem, "UnapplyAllModsToolStripMenuItem")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'DownloadModsUpdatesToolStripMenuItem
        '
        Me.DownloadModsUpdatesToolStripMenuItem.Image = Global.WoT_Mod_Manager.My.Resources.Resources.time_go
        Me.DownloadModsUpdatesToolStripMenuItem.Name = "DownloadModsUpdatesToolStripMenuItem"
        resources.ApplyResources(Me.DownloadModsUpdatesToolStripMenuItem, "DownloadModsUpdatesToolStripMenuItem")
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'ОткрытьРедакторМодовToolStripMenuItem
        '
        Me.ОткрытьРедакторМодовToolStripMenuItem.Image = Global.WoT_Mod_Manager.My.Resources.Resources.application_form_edit
        Me.ОткрытьРедакторМодовToolStripMenuItem.Name = "ОткрытьРедакторМодовToolStripMenuItem"
        resources.ApplyResources(Me.ОткрытьРедакторМодовToolStripMenuItem, "ОткрытьРедакторМодовToolStripMenuItem")
        '
        'OpenModFolderToolStripMenuItem
        '
        Me.OpenModFolderToolStripMenuItem.Image = Global.WoT_Mod_Manager.My.Resources.Resources.folder_go
        Me.OpenModFolderToolStripMenuItem.Name = "OpenModFolderToolStripMenuItem"
        resources.ApplyResources(Me.OpenModFolderToolStripMenuItem, "OpenModFolderToolStripMenuItem")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = Global.WoT_Mod_Manager.My.Resources.Resources.door_in
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        '
        'СпискиToolStripMenuItem
        '
        Me.СпискиToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.УправлениеToolStripMenuItem, Me.ЗагрузитьИзИнтернетаToolStripMenuItem})
        Me.СпискиToolStripMenuItem.Name = "СпискиToolStripMenuItem"
        resources.ApplyResources(Me.СпискиToolStripMenuItem, "СпискиToolStripMenuItem")
        '
        'УправлениеToolStripMenuItem
        '
        Me.УправлениеToolStripMenuItem.Image = Global.WoT_Mod_Manager.My.Resources.Resources.table
        Me.УправлениеToolStripMenuItem.Name = "УправлениеToolStripMenuItem"
        resources.ApplyResources(Me.УправлениеToolStripMenuItem, "УправлениеToolStripMenuItem")
        '
        'ЗагрузитьИзИнтернетаToolStripMenuItem
        '
        resources.ApplyResources(Me.ЗагрузитьИзИнтернетаToolStripMenuItem, "ЗагрузитьИзИнтернетаToolStripMenuItem")
        Me.ЗагрузитьИзИнтернетаToolStripMenuItem.Name = "ЗагрузитьИзИнтернетаToolStripMenuItem"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VertikalListToolStripMenuItem, Me.HorizontalListToolStripMenuItem, Me.TilesToolStripMenuItem, Me.ToolStripSeparator7, Me.ShowVersionsInMainViewToolStripMenuItem, Me.ToolStripSeparator4, Me.ОбновитьСписокМодовToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        resources.ApplyResources(Me.ViewToolStripMenuItem, "ViewToolStripMenuItem")
        '
        'VertikalListToolStripMenuItem
        '
        Me.VertikalListToolStripMenuItem.Name = "VertikalListToolStripMenuItem"
        resources.ApplyResources(Me.VertikalListToolStripMenuItem, "VertikalListToolStripMenuItem")
        '
        'HorizontalListToolStripMenuItem
        '
        Me.HorizontalListToolStripMenuItem.Name = "HorizontalListToolStripMenuItem"
        resources.ApplyResources(Me.HorizontalListToolStripMenuItem, "HorizontalListToolStripMenuItem")
        '
        'TilesToolStripMenuItem
        '
        Me.TilesToolStripMenuItem.Checked = True
        Me.TilesToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TilesToolStripMenuItem.Name = "TilesToolStripMenuItem"
        resources.ApplyResources(Me.TilesToolStripMenuItem, "TilesToolStripMenuItem")
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'ShowVersionsInMainViewToolStripMenuItem
        '
        Me.ShowVersionsInMainViewToolStripMenuItem.Name = "ShowVersionsInMainViewToolStripMenuItem"
        resources.ApplyResources(Me.ShowVersionsInMainViewToolStripMenuItem, "ShowVersionsInMainViewToolStripMenuItem")
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'ОбновитьСписокМодовToolStripMenuItem
        '
        Me.ОбновитьСписокМодовToolStripMenuItem.Image = Global.WoT_Mod_Manager.My.Resources.Resources.arrow_refresh
        Me.ОбновитьСписокМодовToolStripMenuItem.Name = "ОбновитьСписокМодовToolStripMenuItem"
        resources.ApplyResources(Me.ОбновитьСписокМодовToolStripMenuItem, "ОбновитьСписокМодовToolStripMenuItem")
        '
        'MyGroupBox
        '
        resources.ApplyResources(Me.MyGroupBox, "MyGroupBox")
        Me.MyGroupBox.Controls.Add(Me.btnModLink)
        Me.MyGroupBox.Controls.Add(Me.btnModHelp)
        Me.MyGroupBox.Controls.Add(Me.btnModHistory)
        Me.MyGroupBox.Controls.Add(Me.lbl_modInfo)
        Me.MyGroupBox.Controls.Add(Me.picMod)
        Me.MyGroupBox.Controls.Add(Me.MyButtonEnabled)
        Me.MyGroupBox.Controls.Add(Me.lbl_modStatus)
        Me.MyGroupBox.Name = "MyGroupBox"
        Me.MyGroupBox.TabStop = False
        '
        'btnModLink
        '
        resources.ApplyResources(Me.btnModLink, "btnModLink")
        Me.btnModLink.Name = "btnModLink"
        Me.btnModLink.UseVisualStyleBackColor = True
        '
        'btnModHelp
        '
        resources.ApplyResources(Me.btnModHelp, "btnModHelp")
        Me.btnModHelp.Name = "btnModHelp"
        Me.btnModHelp.UseVisualStyleBackColor = True
        '
        'btnModHistory
        '
        resources.ApplyResources(Me.btnModHistory, "btnModHistory")
        Me.btnModHistory.Name = "btnModHistory"
        Me.btnModHistory.UseVisualStyleBackColor = True
        '
        'lbl_modInfo
        '
        resources.ApplyResources(Me.lbl_modInfo, "lbl_modInfo")
        Me.lbl_modInfo.Name = "lbl_modInfo"
        Me.lbl_modInfo.ReadOnly = True
        '
        'picMod
        '
        resources.ApplyResources(Me.picMod, "picMod")
        Me.picMod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picMod.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMod.Name = "picMod"
        Me.picMod.TabStop = False
        '
        'MyButtonEnabled
        '
        resources.ApplyResources(Me.MyButtonEnabled, "MyButtonEnabled")
        Me.MyButtonEnabled.Image = Global.WoT_Mod_Manager.My.Resources.Resources.add
        Me.MyButtonEnabled.Name = "MyButtonEnabled"
        Me.MyButtonEnabled.UseVisualStyleBackColor = True
        '
        'lbl_modStatus
        '
        resources.ApplyResources(Me.lbl_modStatus, "lbl_modStatus")
        Me.lbl_modStatus.Name = "lbl_modStatus"
        '
        'Mod_Group
        '
        Me.Mod_Group.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Mod_Group.FormattingEnabled = True
        Me.Mod_Group.Items.AddRange(New Object() {resources.GetString("Mod_Group.Items"), resources.GetString("Mod_Group.Items1"), resources.GetString("Mod_Group.Items2"), resources.GetString("Mod_Group.Items3"), resources.GetString("Mod_Group.Items4"), resources.GetString("Mod_Group.Items5"), resources.GetString("Mod_Group.Items6"), resources.GetString("Mod_Group.Items7")})
        resources.ApplyResources(Me.Mod_Group, "Mod_Group")
        Me.Mod_Group.Name = "Mod_Group"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'CheckBox1
        '
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'btnEnableAllMods
        '
        resources.ApplyResources(Me.btnEnableAllMods, "btnEnableAllMods")
        Me.btnEnableAllMods.Image = Global.WoT_Mod_Manager.My.Resources.Resources.tick
        Me.btnEnableAllMods.Name = "btnEnableAllMods"
        Me.btnEnableAllMods.UseVisualStyleBackColor = True
        '
        'btnDisableAllMods
        '
        resources.ApplyResources(Me.btnDisableAllMods, "btnDisableAllMods")
        Me.btnDisableAllMods.Image = Global.WoT_Mod_Manager.My.Resources.Resources.cross
        Me.btnDisableAllMods.Name = "btnDisableAllMods"
        Me.btnDisableAllMods.UseVisualStyleBackColor = True
        '
        'Button3
        '
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Image = Global.WoT_Mod_Manager.My.Resources.Resources.accept
        Me.Button3.Name = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        '
        'Form1
        '
        Me.AllowDrop = True
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.MyGroupBox)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.btnDisableAllMods)
        Me.Controls.Add(Me.btnEnableAllMods)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Mod_Group)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.myListView)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TextBox1)
        Me.Name = "Form1"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.MyGroupBox.ResumeLayout(False)
        Me.MyGroupBox.PerformLayout()
        CType(Me.picMod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ChangeWoTPathMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents MyModName As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MyGameVersion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MyModsEnabled As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents myListView As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApplyModsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnapplyAllModsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DownloadModsUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenModFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VertikalListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HorizontalListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowVersionsInMainViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MyGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents MyButtonEnabled As System.Windows.Forms.Button
    Friend WithEvents lbl_modStatus As System.Windows.Forms.Label
    Friend WithEvents ОткрытьРедакторМодовToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ОбновитьСписокМодовToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ИзменитьПутьДоПапкиМодовToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ПроверитьОбновленияToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApplyModsAndGameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picMod As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_modInfo As System.Windows.Forms.TextBox
    Friend WithEvents btnModHistory As System.Windows.Forms.Button
    Friend WithEvents Mod_Group As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnModLink As System.Windows.Forms.Button
    Friend WithEvents btnModHelp As System.Windows.Forms.Button
    Friend WithEvents СпискиToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ЗагрузитьИзИнтернетаToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents УправлениеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents АвтоматическиПроверятьОбновленияПрограммыToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents АвтоматическиПроверятьОбновленияМодовToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents btnEnableAllMods As System.Windows.Forms.Button
    Friend WithEvents btnDisableAllMods As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ПосетитьТемуНаФорумеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HistoryMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ConflictsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExceptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
