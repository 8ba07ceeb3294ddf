<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RadioReference_Main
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RadioReference_Main))
        Me.Main_Menu = New System.Windows.Forms.MenuStrip()
        Me.RadioReferenceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.View_Database_Menu_Button = New System.Windows.Forms.ToolStripMenuItem()
        Me.Add_Feed_Menu_Button = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveFeedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Exit_Menu_Button = New System.Windows.Forms.ToolStripMenuItem()
        Me.TwitterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FutureVersionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendTweetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BookmarksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BookmarksToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Change_Color_Combobox = New System.Windows.Forms.ToolStripComboBox()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version_Menu_Item = New System.Windows.Forms.ToolStripMenuItem()
        Me.About_Menu_Button = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.firstrunlabel = New System.Windows.Forms.Label()
        Me.Bookmarks_Groupbox = New System.Windows.Forms.GroupBox()
        Me.Bookmarks_Datagridview = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Serv_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Bookmarks_Close_Button = New System.Windows.Forms.Button()
        Me.Add_Feed_Groupbox = New System.Windows.Forms.GroupBox()
        Me.Add_Feed_Cancel_Button = New System.Windows.Forms.Button()
        Me.Add_Feed_Textbox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Add_Feed_Add_Button = New System.Windows.Forms.Button()
        Me.Remove_Feed_Groupbox = New System.Windows.Forms.GroupBox()
        Me.Remove_Feed_Select_None_Button = New System.Windows.Forms.Button()
        Me.Remove_Feed_Select_All_Button = New System.Windows.Forms.Button()
        Me.Remove_Feed_Close_Button = New System.Windows.Forms.Button()
        Me.Remove_Feed_Remove_Button = New System.Windows.Forms.Button()
        Me.Remove_Feed_Checklistbox = New System.Windows.Forms.CheckedListBox()
        Me.Close_Form = New System.Windows.Forms.Timer(Me.components)
        Me.WB_Corruption = New System.Windows.Forms.Timer(Me.components)
        Me.Bookmarks_Menu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Bookmarks_Add_Feed_Button = New System.Windows.Forms.ToolStripMenuItem()
        Me.Footer_Strip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.gold_star = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Main_Menu.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Bookmarks_Groupbox.SuspendLayout()
        CType(Me.Bookmarks_Datagridview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Add_Feed_Groupbox.SuspendLayout()
        Me.Remove_Feed_Groupbox.SuspendLayout()
        Me.Bookmarks_Menu.SuspendLayout()
        Me.Footer_Strip.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Main_Menu
        '
        Me.Main_Menu.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Main_Menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RadioReferenceToolStripMenuItem, Me.TwitterToolStripMenuItem, Me.BookmarksToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.Main_Menu.Location = New System.Drawing.Point(0, 0)
        Me.Main_Menu.Name = "Main_Menu"
        Me.Main_Menu.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.Main_Menu.Size = New System.Drawing.Size(1133, 24)
        Me.Main_Menu.TabIndex = 0
        Me.Main_Menu.Text = "MenuStrip1"
        '
        'RadioReferenceToolStripMenuItem
        '
        Me.RadioReferenceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.View_Database_Menu_Button, Me.Add_Feed_Menu_Button, Me.RemoveFeedToolStripMenuItem, Me.Exit_Menu_Button})
        Me.RadioReferenceToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.RadioReferenceToolStripMenuItem.Name = "RadioReferenceToolStripMenuItem"
        Me.RadioReferenceToolStripMenuItem.Size = New System.Drawing.Size(104, 20)
        Me.RadioReferenceToolStripMenuItem.Text = "Radio Reference"
        '
        'View_Database_Menu_Button
        '
        Me.View_Database_Menu_Button.Name = "View_Database_Menu_Button"
        Me.View_Database_Menu_Button.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.View_Database_Menu_Button.Size = New System.Drawing.Size(192, 22)
        Me.View_Database_Menu_Button.Text = "View Database"
        '
        'Add_Feed_Menu_Button
        '
        Me.Add_Feed_Menu_Button.Name = "Add_Feed_Menu_Button"
        Me.Add_Feed_Menu_Button.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.Add_Feed_Menu_Button.Size = New System.Drawing.Size(192, 22)
        Me.Add_Feed_Menu_Button.Text = "Add Feed"
        '
        'RemoveFeedToolStripMenuItem
        '
        Me.RemoveFeedToolStripMenuItem.Name = "RemoveFeedToolStripMenuItem"
        Me.RemoveFeedToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.RemoveFeedToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.RemoveFeedToolStripMenuItem.Text = "Remove Feed"
        '
        'Exit_Menu_Button
        '
        Me.Exit_Menu_Button.Name = "Exit_Menu_Button"
        Me.Exit_Menu_Button.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.Exit_Menu_Button.Size = New System.Drawing.Size(192, 22)
        Me.Exit_Menu_Button.Text = "Exit"
        '
        'TwitterToolStripMenuItem
        '
        Me.TwitterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FutureVersionsToolStripMenuItem, Me.SendTweetToolStripMenuItem})
        Me.TwitterToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.TwitterToolStripMenuItem.Name = "TwitterToolStripMenuItem"
        Me.TwitterToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.TwitterToolStripMenuItem.Text = "Twitter"
        Me.TwitterToolStripMenuItem.Visible = False
        '
        'FutureVersionsToolStripMenuItem
        '
        Me.FutureVersionsToolStripMenuItem.Name = "FutureVersionsToolStripMenuItem"
        Me.FutureVersionsToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.FutureVersionsToolStripMenuItem.Text = "Future Versions"
        '
        'SendTweetToolStripMenuItem
        '
        Me.SendTweetToolStripMenuItem.Name = "SendTweetToolStripMenuItem"
        Me.SendTweetToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.SendTweetToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.SendTweetToolStripMenuItem.Text = "Send Tweet"
        '
        'BookmarksToolStripMenuItem
        '
        Me.BookmarksToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BookmarksToolStripMenuItem1})
        Me.BookmarksToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.BookmarksToolStripMenuItem.Name = "BookmarksToolStripMenuItem"
        Me.BookmarksToolStripMenuItem.Size = New System.Drawing.Size(78, 20)
        Me.BookmarksToolStripMenuItem.Text = "Bookmarks"
        '
        'BookmarksToolStripMenuItem1
        '
        Me.BookmarksToolStripMenuItem1.Name = "BookmarksToolStripMenuItem1"
        Me.BookmarksToolStripMenuItem1.Size = New System.Drawing.Size(133, 22)
        Me.BookmarksToolStripMenuItem1.Text = "Bookmarks"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Change_Color_Combobox})
        Me.OptionsToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'Change_Color_Combobox
        '
        Me.Change_Color_Combobox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Change_Color_Combobox.Items.AddRange(New Object() {"Rand Color ON", "Rand Color OFF"})
        Me.Change_Color_Combobox.MergeIndex = 0
        Me.Change_Color_Combobox.Name = "Change_Color_Combobox"
        Me.Change_Color_Combobox.Size = New System.Drawing.Size(121, 23)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Version_Menu_Item, Me.About_Menu_Button})
        Me.AboutToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.AboutToolStripMenuItem.Text = "Help"
        '
        'Version_Menu_Item
        '
        Me.Version_Menu_Item.Name = "Version_Menu_Item"
        Me.Version_Menu_Item.Size = New System.Drawing.Size(149, 22)
        Me.Version_Menu_Item.Text = "Version 1.0.0.0"
        '
        'About_Menu_Button
        '
        Me.About_Menu_Button.Name = "About_Menu_Button"
        Me.About_Menu_Button.Size = New System.Drawing.Size(149, 22)
        Me.About_Menu_Button.Text = "About"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.AutoScrollMargin = New System.Drawing.Size(100, 100)
        Me.Panel1.AutoScrollMinSize = New System.Drawing.Size(100, 100)
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel1.Controls.Add(Me.firstrunlabel)
        Me.Panel1.Location = New System.Drawing.Point(7, 28)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1121, 378)
        Me.Panel1.TabIndex = 2
        '
        'firstrunlabel
        '
        Me.firstrunlabel.AutoSize = True
        Me.firstrunlabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.firstrunlabel.ForeColor = System.Drawing.Color.White
        Me.firstrunlabel.Location = New System.Drawing.Point(24, 10)
        Me.firstrunlabel.Name = "firstrunlabel"
        Me.firstrunlabel.Size = New System.Drawing.Size(216, 52)
        Me.firstrunlabel.TabIndex = 0
        Me.firstrunlabel.Text = "^" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "You have no feeds open!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "C" & _
            "lick 'Radio Reference' to add feeds"
        '
        'Bookmarks_Groupbox
        '
        Me.Bookmarks_Groupbox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Bookmarks_Groupbox.Controls.Add(Me.Bookmarks_Datagridview)
        Me.Bookmarks_Groupbox.Controls.Add(Me.Panel2)
        Me.Bookmarks_Groupbox.ForeColor = System.Drawing.Color.White
        Me.Bookmarks_Groupbox.Location = New System.Drawing.Point(313, 96)
        Me.Bookmarks_Groupbox.Name = "Bookmarks_Groupbox"
        Me.Bookmarks_Groupbox.Size = New System.Drawing.Size(549, 264)
        Me.Bookmarks_Groupbox.TabIndex = 1
        Me.Bookmarks_Groupbox.TabStop = False
        Me.Bookmarks_Groupbox.Text = "Bookmarks"
        Me.Bookmarks_Groupbox.Visible = False
        '
        'Bookmarks_Datagridview
        '
        Me.Bookmarks_Datagridview.AllowUserToResizeColumns = False
        Me.Bookmarks_Datagridview.AllowUserToResizeRows = False
        Me.Bookmarks_Datagridview.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.Bookmarks_Datagridview.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Bookmarks_Datagridview.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Bookmarks_Datagridview.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Serv_Name})
        Me.Bookmarks_Datagridview.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Bookmarks_Datagridview.DefaultCellStyle = DataGridViewCellStyle1
        Me.Bookmarks_Datagridview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bookmarks_Datagridview.EnableHeadersVisualStyles = False
        Me.Bookmarks_Datagridview.Location = New System.Drawing.Point(3, 17)
        Me.Bookmarks_Datagridview.Name = "Bookmarks_Datagridview"
        Me.Bookmarks_Datagridview.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Bookmarks_Datagridview.Size = New System.Drawing.Size(543, 210)
        Me.Bookmarks_Datagridview.TabIndex = 0
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.Width = 46
        '
        'Serv_Name
        '
        Me.Serv_Name.HeaderText = "Name"
        Me.Serv_Name.MinimumWidth = 453
        Me.Serv_Name.Name = "Serv_Name"
        Me.Serv_Name.Width = 453
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Bookmarks_Close_Button)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(3, 227)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(543, 34)
        Me.Panel2.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(203, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Right click sheet for more options."
        '
        'Bookmarks_Close_Button
        '
        Me.Bookmarks_Close_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bookmarks_Close_Button.Location = New System.Drawing.Point(463, 6)
        Me.Bookmarks_Close_Button.Name = "Bookmarks_Close_Button"
        Me.Bookmarks_Close_Button.Size = New System.Drawing.Size(75, 23)
        Me.Bookmarks_Close_Button.TabIndex = 0
        Me.Bookmarks_Close_Button.Text = "Close"
        Me.Bookmarks_Close_Button.UseVisualStyleBackColor = True
        '
        'Add_Feed_Groupbox
        '
        Me.Add_Feed_Groupbox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Add_Feed_Groupbox.Controls.Add(Me.Add_Feed_Cancel_Button)
        Me.Add_Feed_Groupbox.Controls.Add(Me.Add_Feed_Textbox)
        Me.Add_Feed_Groupbox.Controls.Add(Me.Label1)
        Me.Add_Feed_Groupbox.Controls.Add(Me.Add_Feed_Add_Button)
        Me.Add_Feed_Groupbox.ForeColor = System.Drawing.Color.White
        Me.Add_Feed_Groupbox.Location = New System.Drawing.Point(319, 175)
        Me.Add_Feed_Groupbox.Name = "Add_Feed_Groupbox"
        Me.Add_Feed_Groupbox.Size = New System.Drawing.Size(538, 91)
        Me.Add_Feed_Groupbox.TabIndex = 3
        Me.Add_Feed_Groupbox.TabStop = False
        Me.Add_Feed_Groupbox.Text = "Add Feed"
        Me.Add_Feed_Groupbox.Visible = False
        '
        'Add_Feed_Cancel_Button
        '
        Me.Add_Feed_Cancel_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Add_Feed_Cancel_Button.Location = New System.Drawing.Point(7, 59)
        Me.Add_Feed_Cancel_Button.Name = "Add_Feed_Cancel_Button"
        Me.Add_Feed_Cancel_Button.Size = New System.Drawing.Size(87, 23)
        Me.Add_Feed_Cancel_Button.TabIndex = 3
        Me.Add_Feed_Cancel_Button.Text = "Cancel"
        Me.Add_Feed_Cancel_Button.UseVisualStyleBackColor = True
        '
        'Add_Feed_Textbox
        '
        Me.Add_Feed_Textbox.Location = New System.Drawing.Point(7, 33)
        Me.Add_Feed_Textbox.Name = "Add_Feed_Textbox"
        Me.Add_Feed_Textbox.Size = New System.Drawing.Size(523, 21)
        Me.Add_Feed_Textbox.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(184, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Enter Radio Reference Feed ID"
        '
        'Add_Feed_Add_Button
        '
        Me.Add_Feed_Add_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Add_Feed_Add_Button.Location = New System.Drawing.Point(443, 59)
        Me.Add_Feed_Add_Button.Name = "Add_Feed_Add_Button"
        Me.Add_Feed_Add_Button.Size = New System.Drawing.Size(87, 23)
        Me.Add_Feed_Add_Button.TabIndex = 1
        Me.Add_Feed_Add_Button.Text = "Add"
        Me.Add_Feed_Add_Button.UseVisualStyleBackColor = True
        '
        'Remove_Feed_Groupbox
        '
        Me.Remove_Feed_Groupbox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Remove_Feed_Groupbox.Controls.Add(Me.Remove_Feed_Select_None_Button)
        Me.Remove_Feed_Groupbox.Controls.Add(Me.Remove_Feed_Select_All_Button)
        Me.Remove_Feed_Groupbox.Controls.Add(Me.Remove_Feed_Close_Button)
        Me.Remove_Feed_Groupbox.Controls.Add(Me.Remove_Feed_Remove_Button)
        Me.Remove_Feed_Groupbox.Controls.Add(Me.Remove_Feed_Checklistbox)
        Me.Remove_Feed_Groupbox.ForeColor = System.Drawing.Color.White
        Me.Remove_Feed_Groupbox.Location = New System.Drawing.Point(314, 95)
        Me.Remove_Feed_Groupbox.Name = "Remove_Feed_Groupbox"
        Me.Remove_Feed_Groupbox.Size = New System.Drawing.Size(549, 264)
        Me.Remove_Feed_Groupbox.TabIndex = 4
        Me.Remove_Feed_Groupbox.TabStop = False
        Me.Remove_Feed_Groupbox.Text = "Remove Feed"
        Me.Remove_Feed_Groupbox.Visible = False
        '
        'Remove_Feed_Select_None_Button
        '
        Me.Remove_Feed_Select_None_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Remove_Feed_Select_None_Button.Location = New System.Drawing.Point(276, 235)
        Me.Remove_Feed_Select_None_Button.Name = "Remove_Feed_Select_None_Button"
        Me.Remove_Feed_Select_None_Button.Size = New System.Drawing.Size(89, 23)
        Me.Remove_Feed_Select_None_Button.TabIndex = 4
        Me.Remove_Feed_Select_None_Button.Text = "Select None"
        Me.Remove_Feed_Select_None_Button.UseVisualStyleBackColor = True
        '
        'Remove_Feed_Select_All_Button
        '
        Me.Remove_Feed_Select_All_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Remove_Feed_Select_All_Button.Location = New System.Drawing.Point(191, 235)
        Me.Remove_Feed_Select_All_Button.Name = "Remove_Feed_Select_All_Button"
        Me.Remove_Feed_Select_All_Button.Size = New System.Drawing.Size(79, 23)
        Me.Remove_Feed_Select_All_Button.TabIndex = 3
        Me.Remove_Feed_Select_All_Button.Text = "Select All"
        Me.Remove_Feed_Select_All_Button.UseVisualStyleBackColor = True
        '
        'Remove_Feed_Close_Button
        '
        Me.Remove_Feed_Close_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Remove_Feed_Close_Button.Location = New System.Drawing.Point(12, 235)
        Me.Remove_Feed_Close_Button.Name = "Remove_Feed_Close_Button"
        Me.Remove_Feed_Close_Button.Size = New System.Drawing.Size(87, 23)
        Me.Remove_Feed_Close_Button.TabIndex = 2
        Me.Remove_Feed_Close_Button.Text = "Close"
        Me.Remove_Feed_Close_Button.UseVisualStyleBackColor = True
        '
        'Remove_Feed_Remove_Button
        '
        Me.Remove_Feed_Remove_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Remove_Feed_Remove_Button.Location = New System.Drawing.Point(450, 235)
        Me.Remove_Feed_Remove_Button.Name = "Remove_Feed_Remove_Button"
        Me.Remove_Feed_Remove_Button.Size = New System.Drawing.Size(87, 23)
        Me.Remove_Feed_Remove_Button.TabIndex = 1
        Me.Remove_Feed_Remove_Button.Text = "Remove"
        Me.Remove_Feed_Remove_Button.UseVisualStyleBackColor = True
        '
        'Remove_Feed_Checklistbox
        '
        Me.Remove_Feed_Checklistbox.CheckOnClick = True
        Me.Remove_Feed_Checklistbox.Dock = System.Windows.Forms.DockStyle.Top
        Me.Remove_Feed_Checklistbox.FormattingEnabled = True
        Me.Remove_Feed_Checklistbox.Location = New System.Drawing.Point(3, 17)
        Me.Remove_Feed_Checklistbox.Name = "Remove_Feed_Checklistbox"
        Me.Remove_Feed_Checklistbox.Size = New System.Drawing.Size(543, 212)
        Me.Remove_Feed_Checklistbox.TabIndex = 0
        '
        'Close_Form
        '
        Me.Close_Form.Interval = 2000
        '
        'WB_Corruption
        '
        Me.WB_Corruption.Interval = 4000
        '
        'Bookmarks_Menu
        '
        Me.Bookmarks_Menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Bookmarks_Add_Feed_Button})
        Me.Bookmarks_Menu.Name = "ContextMenuStrip1"
        Me.Bookmarks_Menu.Size = New System.Drawing.Size(132, 26)
        '
        'Bookmarks_Add_Feed_Button
        '
        Me.Bookmarks_Add_Feed_Button.Name = "Bookmarks_Add_Feed_Button"
        Me.Bookmarks_Add_Feed_Button.Size = New System.Drawing.Size(131, 22)
        Me.Bookmarks_Add_Feed_Button.Text = "Add Server"
        '
        'Footer_Strip
        '
        Me.Footer_Strip.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Footer_Strip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.gold_star})
        Me.Footer_Strip.Location = New System.Drawing.Point(0, 411)
        Me.Footer_Strip.Name = "Footer_Strip"
        Me.Footer_Strip.Size = New System.Drawing.Size(1133, 22)
        Me.Footer_Strip.SizingGrip = False
        Me.Footer_Strip.TabIndex = 5
        Me.Footer_Strip.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'gold_star
        '
        Me.gold_star.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gold_star.ForeColor = System.Drawing.Color.Yellow
        Me.gold_star.Name = "gold_star"
        Me.gold_star.Size = New System.Drawing.Size(22, 20)
        Me.gold_star.Text = "★"
        Me.gold_star.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.WebBrowser1)
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(415, 34)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(374, 365)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Advertisement "
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(3, 17)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScriptErrorsSuppressed = True
        Me.WebBrowser1.ScrollBarsEnabled = False
        Me.WebBrowser1.Size = New System.Drawing.Size(368, 306)
        Me.WebBrowser1.TabIndex = 1
        Me.WebBrowser1.Url = New System.Uri("http://cad.samexample.example/projects/RRMFP/ad.html", System.UriKind.Absolute)
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(3, 323)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(368, 39)
        Me.Panel3.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(290, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Close"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'RadioReference_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(1133, 433)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Bookmarks_Groupbox)
        Me.Controls.Add(Me.Footer_Strip)
        Me.Controls.Add(Me.Add_Feed_Groupbox)
        Me.Controls.Add(Me.Remove_Feed_Groupbox)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Main_Menu)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.Main_Menu
        Me.MaximizeBox = False
        Me.Name = "RadioReference_Main"
        Me.Text = "Radio Reference Multi Feed Player"
        Me.Main_Menu.ResumeLayout(False)
        Me.Main_Menu.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Bookmarks_Groupbox.ResumeLayout(False)
        CType(Me.Bookmarks_Datagridview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Add_Feed_Groupbox.ResumeLayout(False)
        Me.Add_Feed_Groupbox.PerformLayout()
        Me.Remove_Feed_Groupbox.ResumeLayout(False)
        Me.Bookmarks_Menu.ResumeLayout(False)
        Me.Footer_Strip.ResumeLayout(False)
        Me.Footer_Strip.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Main_Menu As System.Windows.Forms.MenuStrip
    Friend WithEvents RadioReferenceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Add_Feed_Menu_Button As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveFeedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Add_Feed_Groupbox As System.Windows.Forms.GroupBox
    Friend WithEvents Add_Feed_Textbox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Add_Feed_Add_Button As System.Windows.Forms.Button
    Friend WithEvents Add_Feed_Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Remove_Feed_Groupbox As System.Windows.Forms.GroupBox
    Friend WithEvents Remove_Feed_Close_Button As System.Windows.Forms.Button
    Friend WithEvents Remove_Feed_Remove_Button As System.Windows.Forms.Button
    Friend WithEvents Remove_Feed_Checklistbox As System.Windows.Forms.CheckedListBox
    Friend WithEvents firstrunlabel As System.Windows.Forms.Label
    Friend WithEvents Exit_Menu_Button As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version_Menu_Item As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents About_Menu_Button As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Close_Form As System.Windows.Forms.Timer
    Friend WithEvents View_Database_Menu_Button As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Remove_Feed_Select_None_Button As System.Windows.Forms.Button
    Friend WithEvents Remove_Feed_Select_All_Button As System.Windows.Forms.Button
    Friend WithEvents BookmarksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BookmarksToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bookmarks_Groupbox As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Bookmarks_Close_Button As System.Windows.Forms.Button
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Serv_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents Bookmarks_Datagridview As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents WB_Corruption As System.Windows.Forms.Timer
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Change_Color_Combobox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Bookmarks_Menu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Bookmarks_Add_Feed_Button As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TwitterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FutureVersionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendTweetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Footer_Strip As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents gold_star As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button

End Class
