<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmData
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmData))
        Me.tc_Data = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.cb_Corridor = New System.Windows.Forms.CheckBox
        Me.lbl_Size = New System.Windows.Forms.Label
        Me.pn_Description = New System.Windows.Forms.Panel
        Me.rtb_Description = New System.Windows.Forms.RichTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_RoomName = New System.Windows.Forms.TextBox
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.pn_BackColor = New System.Windows.Forms.Panel
        Me.btn_BackColor = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmb_FillStyle = New System.Windows.Forms.ComboBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rtb_Creatures = New System.Windows.Forms.RichTextBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.rtb_Items = New System.Windows.Forms.RichTextBox
        Me.MapTab = New System.Windows.Forms.TabPage
        Me.btn_AddLevel = New System.Windows.Forms.Button
        Me.btn_DeleteLevel = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmb_Levels = New System.Windows.Forms.ComboBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.lbl_NewVersion = New System.Windows.Forms.Label
        Me.lbl_NameVersion = New System.Windows.Forms.Label
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.txt_Changelog = New System.Windows.Forms.TextBox
        Me.pn_Details = New System.Windows.Forms.Panel
        Me.pn_Tools = New System.Windows.Forms.Panel
        Me.btn_Exit = New System.Windows.Forms.Button
        Me.btn_HTML = New System.Windows.Forms.Button
        Me.btn_New = New System.Windows.Forms.Button
        Me.btn_Load = New System.Windows.Forms.Button
        Me.btn_Save = New System.Windows.Forms.Button
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.rs_SquareRoom = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.os_CircleRoom = New Microsoft.VisualBasic.PowerPacks.OvalShape
        Me.pn_Map = New CrawlNotes.DoubleBufferedPanel
        Me.tc_Data.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.pn_Description.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.MapTab.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.pn_Details.SuspendLayout()
        Me.pn_Tools.SuspendLayout()
        Me.SuspendLayout()
        '
        'tc_Data
        '
        Me.tc_Data.Controls.Add(Me.TabPage1)
        Me.tc_Data.Controls.Add(Me.TabPage5)
        Me.tc_Data.Controls.Add(Me.TabPage2)
        Me.tc_Data.Controls.Add(Me.TabPage3)
        Me.tc_Data.Controls.Add(Me.MapTab)
        Me.tc_Data.Controls.Add(Me.TabPage4)
        Me.tc_Data.Controls.Add(Me.TabPage6)
        Me.tc_Data.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tc_Data.Location = New System.Drawing.Point(0, 0)
        Me.tc_Data.Name = "tc_Data"
        Me.tc_Data.SelectedIndex = 0
        Me.tc_Data.Size = New System.Drawing.Size(339, 374)
        Me.tc_Data.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cb_Corridor)
        Me.TabPage1.Controls.Add(Me.lbl_Size)
        Me.TabPage1.Controls.Add(Me.pn_Description)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.txt_RoomName)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(331, 348)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'cb_Corridor
        '
        Me.cb_Corridor.AutoSize = True
        Me.cb_Corridor.Location = New System.Drawing.Point(8, 48)
        Me.cb_Corridor.Name = "cb_Corridor"
        Me.cb_Corridor.Size = New System.Drawing.Size(186, 17)
        Me.cb_Corridor.TabIndex = 6
        Me.cb_Corridor.Text = "Corridor (will not appear in HTML)"
        Me.cb_Corridor.UseVisualStyleBackColor = True
        '
        'lbl_Size
        '
        Me.lbl_Size.AutoSize = True
        Me.lbl_Size.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Size.Location = New System.Drawing.Point(8, 88)
        Me.lbl_Size.Name = "lbl_Size"
        Me.lbl_Size.Size = New System.Drawing.Size(178, 13)
        Me.lbl_Size.TabIndex = 5
        Me.lbl_Size.Text = "25ft x 25ft, 8 squares by 7 squares"
        '
        'pn_Description
        '
        Me.pn_Description.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pn_Description.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pn_Description.Controls.Add(Me.rtb_Description)
        Me.pn_Description.Location = New System.Drawing.Point(8, 104)
        Me.pn_Description.Name = "pn_Description"
        Me.pn_Description.Size = New System.Drawing.Size(314, 237)
        Me.pn_Description.TabIndex = 4
        '
        'rtb_Description
        '
        Me.rtb_Description.BackColor = System.Drawing.Color.WhiteSmoke
        Me.rtb_Description.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtb_Description.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtb_Description.Location = New System.Drawing.Point(0, 0)
        Me.rtb_Description.Name = "rtb_Description"
        Me.rtb_Description.Size = New System.Drawing.Size(312, 235)
        Me.rtb_Description.TabIndex = 2
        Me.rtb_Description.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Description:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Room title:"
        '
        'txt_RoomName
        '
        Me.txt_RoomName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_RoomName.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txt_RoomName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_RoomName.Location = New System.Drawing.Point(8, 24)
        Me.txt_RoomName.Name = "txt_RoomName"
        Me.txt_RoomName.Size = New System.Drawing.Size(314, 21)
        Me.txt_RoomName.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label5)
        Me.TabPage5.Controls.Add(Me.Panel3)
        Me.TabPage5.Controls.Add(Me.btn_BackColor)
        Me.TabPage5.Controls.Add(Me.Label3)
        Me.TabPage5.Controls.Add(Me.cmb_FillStyle)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(331, 348)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Visuals"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(312, 32)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Click the colour box on the right to apply that colour to the currently selected " & _
            "room."
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.pn_BackColor)
        Me.Panel3.Location = New System.Drawing.Point(288, 56)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(32, 32)
        Me.Panel3.TabIndex = 4
        '
        'pn_BackColor
        '
        Me.pn_BackColor.BackColor = System.Drawing.Color.White
        Me.pn_BackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pn_BackColor.Location = New System.Drawing.Point(0, 0)
        Me.pn_BackColor.Name = "pn_BackColor"
        Me.pn_BackColor.Size = New System.Drawing.Size(32, 32)
        Me.pn_BackColor.TabIndex = 3
        '
        'btn_BackColor
        '
        Me.btn_BackColor.Location = New System.Drawing.Point(8, 56)
        Me.btn_BackColor.Name = "btn_BackColor"
        Me.btn_BackColor.Size = New System.Drawing.Size(272, 32)
        Me.btn_BackColor.TabIndex = 2
        Me.btn_BackColor.Text = "Select a back colour"
        Me.btn_BackColor.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Fill style"
        '
        'cmb_FillStyle
        '
        Me.cmb_FillStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_FillStyle.FormattingEnabled = True
        Me.cmb_FillStyle.Location = New System.Drawing.Point(8, 24)
        Me.cmb_FillStyle.Name = "cmb_FillStyle"
        Me.cmb_FillStyle.Size = New System.Drawing.Size(312, 21)
        Me.cmb_FillStyle.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(331, 348)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Creatures"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rtb_Creatures)
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(314, 336)
        Me.Panel1.TabIndex = 6
        '
        'rtb_Creatures
        '
        Me.rtb_Creatures.BackColor = System.Drawing.Color.WhiteSmoke
        Me.rtb_Creatures.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtb_Creatures.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtb_Creatures.Location = New System.Drawing.Point(0, 0)
        Me.rtb_Creatures.Name = "rtb_Creatures"
        Me.rtb_Creatures.Size = New System.Drawing.Size(312, 334)
        Me.rtb_Creatures.TabIndex = 2
        Me.rtb_Creatures.Text = ""
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Panel2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(331, 348)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Items"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.rtb_Items)
        Me.Panel2.Location = New System.Drawing.Point(8, 8)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(314, 336)
        Me.Panel2.TabIndex = 6
        '
        'rtb_Items
        '
        Me.rtb_Items.BackColor = System.Drawing.Color.WhiteSmoke
        Me.rtb_Items.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtb_Items.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtb_Items.Location = New System.Drawing.Point(0, 0)
        Me.rtb_Items.Name = "rtb_Items"
        Me.rtb_Items.Size = New System.Drawing.Size(312, 334)
        Me.rtb_Items.TabIndex = 2
        Me.rtb_Items.Text = ""
        '
        'MapTab
        '
        Me.MapTab.Controls.Add(Me.pn_Map)
        Me.MapTab.Controls.Add(Me.btn_AddLevel)
        Me.MapTab.Controls.Add(Me.btn_DeleteLevel)
        Me.MapTab.Controls.Add(Me.Label4)
        Me.MapTab.Controls.Add(Me.cmb_Levels)
        Me.MapTab.Location = New System.Drawing.Point(4, 22)
        Me.MapTab.Name = "MapTab"
        Me.MapTab.Size = New System.Drawing.Size(331, 348)
        Me.MapTab.TabIndex = 3
        Me.MapTab.Text = "Map"
        Me.MapTab.UseVisualStyleBackColor = True
        '
        'btn_AddLevel
        '
        Me.btn_AddLevel.BackColor = System.Drawing.Color.White
        Me.btn_AddLevel.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_AddLevel.Location = New System.Drawing.Point(168, 8)
        Me.btn_AddLevel.Name = "btn_AddLevel"
        Me.btn_AddLevel.Size = New System.Drawing.Size(48, 40)
        Me.btn_AddLevel.TabIndex = 5
        Me.btn_AddLevel.Text = "Add"
        Me.btn_AddLevel.UseVisualStyleBackColor = False
        '
        'btn_DeleteLevel
        '
        Me.btn_DeleteLevel.BackColor = System.Drawing.Color.White
        Me.btn_DeleteLevel.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_DeleteLevel.Location = New System.Drawing.Point(224, 8)
        Me.btn_DeleteLevel.Name = "btn_DeleteLevel"
        Me.btn_DeleteLevel.Size = New System.Drawing.Size(48, 40)
        Me.btn_DeleteLevel.TabIndex = 4
        Me.btn_DeleteLevel.Text = "Delete"
        Me.btn_DeleteLevel.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Level"
        '
        'cmb_Levels
        '
        Me.cmb_Levels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Levels.FormattingEnabled = True
        Me.cmb_Levels.Location = New System.Drawing.Point(8, 24)
        Me.cmb_Levels.Name = "cmb_Levels"
        Me.cmb_Levels.Size = New System.Drawing.Size(152, 21)
        Me.cmb_Levels.TabIndex = 2
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TextBox1)
        Me.TabPage4.Controls.Add(Me.lbl_NewVersion)
        Me.TabPage4.Controls.Add(Me.lbl_NameVersion)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(331, 348)
        Me.TabPage4.TabIndex = 5
        Me.TabPage4.Text = "Help"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Location = New System.Drawing.Point(8, 48)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(312, 288)
        Me.TextBox1.TabIndex = 9
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'lbl_NewVersion
        '
        Me.lbl_NewVersion.AutoSize = True
        Me.lbl_NewVersion.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl_NewVersion.Location = New System.Drawing.Point(8, 24)
        Me.lbl_NewVersion.Name = "lbl_NewVersion"
        Me.lbl_NewVersion.Size = New System.Drawing.Size(155, 13)
        Me.lbl_NewVersion.TabIndex = 1
        Me.lbl_NewVersion.Text = "http://www.notes-site.example"
        '
        'lbl_NameVersion
        '
        Me.lbl_NameVersion.AutoSize = True
        Me.lbl_NameVersion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_NameVersion.Location = New System.Drawing.Point(8, 8)
        Me.lbl_NameVersion.Name = "lbl_NameVersion"
        Me.lbl_NameVersion.Size = New System.Drawing.Size(44, 13)
        Me.lbl_NameVersion.TabIndex = 0
        Me.lbl_NameVersion.Text = "Label6"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.txt_Changelog)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(331, 348)
        Me.TabPage6.TabIndex = 6
        Me.TabPage6.Text = "Changelog"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'txt_Changelog
        '
        Me.txt_Changelog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Changelog.BackColor = System.Drawing.Color.White
        Me.txt_Changelog.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_Changelog.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Changelog.Location = New System.Drawing.Point(9, 16)
        Me.txt_Changelog.Multiline = True
        Me.txt_Changelog.Name = "txt_Changelog"
        Me.txt_Changelog.ReadOnly = True
        Me.txt_Changelog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Changelog.Size = New System.Drawing.Size(312, 320)
        Me.txt_Changelog.TabIndex = 10
        Me.txt_Changelog.Text = resources.GetString("txt_Changelog.Text")
        '
        'pn_Details
        '
        Me.pn_Details.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pn_Details.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.pn_Details.Controls.Add(Me.tc_Data)
        Me.pn_Details.Location = New System.Drawing.Point(0, 56)
        Me.pn_Details.Name = "pn_Details"
        Me.pn_Details.Size = New System.Drawing.Size(339, 374)
        Me.pn_Details.TabIndex = 1
        '
        'pn_Tools
        '
        Me.pn_Tools.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pn_Tools.BackColor = System.Drawing.Color.Gray
        Me.pn_Tools.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pn_Tools.Controls.Add(Me.btn_Exit)
        Me.pn_Tools.Controls.Add(Me.btn_HTML)
        Me.pn_Tools.Controls.Add(Me.btn_New)
        Me.pn_Tools.Controls.Add(Me.btn_Load)
        Me.pn_Tools.Controls.Add(Me.btn_Save)
        Me.pn_Tools.Controls.Add(Me.ShapeContainer1)
        Me.pn_Tools.Location = New System.Drawing.Point(0, 0)
        Me.pn_Tools.Name = "pn_Tools"
        Me.pn_Tools.Size = New System.Drawing.Size(338, 56)
        Me.pn_Tools.TabIndex = 2
        '
        'btn_Exit
        '
        Me.btn_Exit.BackColor = System.Drawing.Color.White
        Me.btn_Exit.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Exit.Location = New System.Drawing.Point(288, 8)
        Me.btn_Exit.Name = "btn_Exit"
        Me.btn_Exit.Size = New System.Drawing.Size(40, 40)
        Me.btn_Exit.TabIndex = 5
        Me.btn_Exit.Text = "Exit"
        Me.btn_Exit.UseVisualStyleBackColor = False
        '
        'btn_HTML
        '
        Me.btn_HTML.BackColor = System.Drawing.Color.White
        Me.btn_HTML.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_HTML.Location = New System.Drawing.Point(240, 8)
        Me.btn_HTML.Name = "btn_HTML"
        Me.btn_HTML.Size = New System.Drawing.Size(40, 40)
        Me.btn_HTML.TabIndex = 4
        Me.btn_HTML.Text = "HTML"
        Me.btn_HTML.UseVisualStyleBackColor = False
        '
        'btn_New
        '
        Me.btn_New.BackColor = System.Drawing.Color.White
        Me.btn_New.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_New.Location = New System.Drawing.Point(96, 8)
        Me.btn_New.Name = "btn_New"
        Me.btn_New.Size = New System.Drawing.Size(40, 40)
        Me.btn_New.TabIndex = 3
        Me.btn_New.Text = "New"
        Me.btn_New.UseVisualStyleBackColor = False
        '
        'btn_Load
        '
        Me.btn_Load.BackColor = System.Drawing.Color.White
        Me.btn_Load.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Load.Location = New System.Drawing.Point(192, 8)
        Me.btn_Load.Name = "btn_Load"
        Me.btn_Load.Size = New System.Drawing.Size(40, 40)
        Me.btn_Load.TabIndex = 2
        Me.btn_Load.Text = "Load"
        Me.btn_Load.UseVisualStyleBackColor = False
        '
        'btn_Save
        '
        Me.btn_Save.BackColor = System.Drawing.Color.White
        Me.btn_Save.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Save.Location = New System.Drawing.Point(144, 8)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(40, 40)
        Me.btn_Save.TabIndex = 1
        Me.btn_Save.Text = "Save"
        Me.btn_Save.UseVisualStyleBackColor = False
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1, Me.rs_SquareRoom, Me.os_CircleRoom})
        Me.ShapeContainer1.Size = New System.Drawing.Size(336, 54)
        Me.ShapeContainer1.TabIndex = 0
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 88
        Me.LineShape1.X2 = 88
        Me.LineShape1.Y1 = 7
        Me.LineShape1.Y2 = 48
        '
        'rs_SquareRoom
        '
        Me.rs_SquareRoom.BackColor = System.Drawing.Color.White
        Me.rs_SquareRoom.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.rs_SquareRoom.FillColor = System.Drawing.Color.Black
        Me.rs_SquareRoom.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Percent20
        Me.rs_SquareRoom.Location = New System.Drawing.Point(8, 12)
        Me.rs_SquareRoom.Name = "rs_SquareRoom"
        Me.rs_SquareRoom.SelectionColor = System.Drawing.Color.Transparent
        Me.rs_SquareRoom.Size = New System.Drawing.Size(32, 32)
        Me.rs_SquareRoom.Tag = "Square"
        '
        'os_CircleRoom
        '
        Me.os_CircleRoom.BackColor = System.Drawing.Color.White
        Me.os_CircleRoom.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.os_CircleRoom.FillColor = System.Drawing.Color.Black
        Me.os_CircleRoom.FillGradientColor = System.Drawing.Color.White
        Me.os_CircleRoom.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Percent20
        Me.os_CircleRoom.Location = New System.Drawing.Point(48, 12)
        Me.os_CircleRoom.Name = "os_CircleRoom"
        Me.os_CircleRoom.SelectionColor = System.Drawing.Color.Transparent
        Me.os_CircleRoom.Size = New System.Drawing.Size(32, 32)
        Me.os_CircleRoom.Tag = "Circle"
        '
        'pn_Map
        '
        Me.pn_Map.BackColor = System.Drawing.Color.Gray
        Me.pn_Map.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pn_Map.Location = New System.Drawing.Point(8, 56)
        Me.pn_Map.Name = "pn_Map"
        Me.pn_Map.Size = New System.Drawing.Size(264, 264)
        Me.pn_Map.TabIndex = 6
        '
        'frmData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(338, 430)
        Me.ControlBox = False
        Me.Controls.Add(Me.pn_Tools)
        Me.Controls.Add(Me.pn_Details)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MinimumSize = New System.Drawing.Size(354, 90)
        Me.Name = "frmData"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Tools and details"
        Me.tc_Data.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.pn_Description.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.MapTab.ResumeLayout(False)
        Me.MapTab.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.pn_Details.ResumeLayout(False)
        Me.pn_Tools.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tc_Data As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents pn_Details As System.Windows.Forms.Panel
    Friend WithEvents pn_Tools As System.Windows.Forms.Panel
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents rs_SquareRoom As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents os_CircleRoom As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_RoomName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rtb_Description As System.Windows.Forms.RichTextBox
    Friend WithEvents pn_Description As System.Windows.Forms.Panel
    Friend WithEvents lbl_Size As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents btn_Load As System.Windows.Forms.Button
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents btn_New As System.Windows.Forms.Button
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents MapTab As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmb_FillStyle As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rtb_Creatures As System.Windows.Forms.RichTextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rtb_Items As System.Windows.Forms.RichTextBox
    Friend WithEvents btn_HTML As System.Windows.Forms.Button
    Friend WithEvents btn_AddLevel As System.Windows.Forms.Button
    Friend WithEvents btn_DeleteLevel As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmb_Levels As System.Windows.Forms.ComboBox
    Friend WithEvents pn_BackColor As System.Windows.Forms.Panel
    Friend WithEvents btn_BackColor As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cb_Corridor As System.Windows.Forms.CheckBox
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents lbl_NameVersion As System.Windows.Forms.Label
    Friend WithEvents lbl_NewVersion As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents txt_Changelog As System.Windows.Forms.TextBox
    Friend WithEvents pn_Map As CrawlNotes.DoubleBufferedPanel

End Class
