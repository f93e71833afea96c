Partial Class BLEEditorForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.btnDisplay = New System.Windows.Forms.Button
        Me.b2 = New System.Windows.Forms.Button
        Me.b3 = New System.Windows.Forms.Button
        Me.b4 = New System.Windows.Forms.Button
        Me.b5 = New System.Windows.Forms.Button
        Me.b6 = New System.Windows.Forms.Button
        Me.b7 = New System.Windows.Forms.Button
        Me.b8 = New System.Windows.Forms.Button
        Me.b9 = New System.Windows.Forms.Button
        Me.b10 = New System.Windows.Forms.Button
        Me.b11 = New System.Windows.Forms.Button
        Me.b12 = New System.Windows.Forms.Button
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.Label25 = New System.Windows.Forms.Label
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer
        Me.lvLeds = New System.Windows.Forms.ListView
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Label11 = New System.Windows.Forms.Label
        Me.lvColorLeds = New System.Windows.Forms.ListView
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.btnJoyBottom = New System.Windows.Forms.Button
        Me.btnJoyTop = New System.Windows.Forms.Button
        Me.btnSet = New System.Windows.Forms.Button
        Me.bSR4 = New System.Windows.Forms.Button
        Me.bSR3 = New System.Windows.Forms.Button
        Me.bSR2 = New System.Windows.Forms.Button
        Me.bSR1 = New System.Windows.Forms.Button
        Me.bSl4 = New System.Windows.Forms.Button
        Me.bSl3 = New System.Windows.Forms.Button
        Me.bSl2 = New System.Windows.Forms.Button
        Me.bSl1 = New System.Windows.Forms.Button
        Me.btnSoftKeys = New System.Windows.Forms.Button
        Me.btnBackLine = New System.Windows.Forms.Button
        Me.btnSoftKeysBar = New System.Windows.Forms.Button
        Me.btnColorMusic = New System.Windows.Forms.Button
        Me.btnColorLeft = New System.Windows.Forms.Button
        Me.btnColorRight = New System.Windows.Forms.Button
        Me.btnReset = New System.Windows.Forms.Button
        Me.bColor = New System.Windows.Forms.Button
        Me.b1 = New System.Windows.Forms.Button
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer
        Me.Label16 = New System.Windows.Forms.Label
        Me.btnSaveConfig = New System.Windows.Forms.Button
        Me.cmbModel = New System.Windows.Forms.ComboBox
        Me.btnAddNewModel = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.tbJoyBarBottomLedId = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.tbJoyBarTopLedId = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.tbJoyBarOneLedId = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.cbJoyBarMode2 = New System.Windows.Forms.CheckBox
        Me.cbJoyBarMode1 = New System.Windows.Forms.CheckBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.tbColorRightLedId = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.tbColorLeftLedId = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.tbSoftKeysLedId = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.tbBackLinesLedId = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.cbKeyboardMode1 = New System.Windows.Forms.CheckBox
        Me.tbColorMusicLedId = New System.Windows.Forms.TextBox
        Me.cbKeyboardMode2 = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cbKeyboardMode3 = New System.Windows.Forms.CheckBox
        Me.tbSoftBarLedId = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.tbDisplayLedId = New System.Windows.Forms.TextBox
        Me.tbM1TopLedId = New System.Windows.Forms.TextBox
        Me.tbM1BottomLedId = New System.Windows.Forms.TextBox
        Me.tbM3OneLedId = New System.Windows.Forms.TextBox
        Me.tbM2LeftLedId = New System.Windows.Forms.TextBox
        Me.tbM2RightLedId = New System.Windows.Forms.TextBox
        Me.SplitContainer6 = New System.Windows.Forms.SplitContainer
        Me.lvBleCommands = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.cmsCommandsList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddNewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InsertNewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbVersion = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.lvSkeepCommands = New System.Windows.Forms.ListView
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.btnInsert = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnAddNew = New System.Windows.Forms.Button
        Me.lP1 = New System.Windows.Forms.Label
        Me.btnColor = New System.Windows.Forms.Button
        Me.tbP1 = New System.Windows.Forms.TextBox
        Me.cbCommand = New System.Windows.Forms.ComboBox
        Me.lP2 = New System.Windows.Forms.Label
        Me.btnMoveDown = New System.Windows.Forms.Button
        Me.tbP2 = New System.Windows.Forms.TextBox
        Me.btnMoveUp = New System.Windows.Forms.Button
        Me.lP3 = New System.Windows.Forms.Label
        Me.btnDeleteAll = New System.Windows.Forms.Button
        Me.tbP3 = New System.Windows.Forms.TextBox
        Me.btnDelete = New System.Windows.Forms.Button
        Me.lP4 = New System.Windows.Forms.Label
        Me.tbDescription = New System.Windows.Forms.TextBox
        Me.tbP4 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.lP5 = New System.Windows.Forms.Label
        Me.tbP6 = New System.Windows.Forms.TextBox
        Me.tbP5 = New System.Windows.Forms.TextBox
        Me.lP6 = New System.Windows.Forms.Label
        Me.btnStop = New System.Windows.Forms.Button
        Me.btnClearLog = New System.Windows.Forms.Button
        Me.btnPlay = New System.Windows.Forms.Button
        Me.rtbLog = New System.Windows.Forms.RichTextBox
        Me.chbSkeepRepeat = New System.Windows.Forms.CheckBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SplitContainer6.Panel1.SuspendLayout()
        Me.SplitContainer6.Panel2.SuspendLayout()
        Me.SplitContainer6.SuspendLayout()
        Me.cmsCommandsList.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnDisplay
        '
        Me.btnDisplay.ForeColor = System.Drawing.Color.White
        Me.btnDisplay.Location = New System.Drawing.Point(6, 7)
        Me.btnDisplay.Name = "btnDisplay"
        Me.btnDisplay.Size = New System.Drawing.Size(224, 91)
        Me.btnDisplay.TabIndex = 0
        Me.btnDisplay.Text = "Display"
        Me.btnDisplay.UseVisualStyleBackColor = True
        '
        'b2
        '
        Me.b2.ForeColor = System.Drawing.Color.White
        Me.b2.Location = New System.Drawing.Point(87, 268)
        Me.b2.Name = "b2"
        Me.b2.Size = New System.Drawing.Size(61, 26)
        Me.b2.TabIndex = 2
        Me.b2.Text = "2"
        Me.b2.UseVisualStyleBackColor = True
        '
        'b3
        '
        Me.b3.ForeColor = System.Drawing.Color.White
        Me.b3.Location = New System.Drawing.Point(149, 268)
        Me.b3.Name = "b3"
        Me.b3.Size = New System.Drawing.Size(51, 26)
        Me.b3.TabIndex = 3
        Me.b3.Text = "3"
        Me.b3.UseVisualStyleBackColor = True
        '
        'b4
        '
        Me.b4.ForeColor = System.Drawing.Color.White
        Me.b4.Location = New System.Drawing.Point(35, 295)
        Me.b4.Name = "b4"
        Me.b4.Size = New System.Drawing.Size(51, 26)
        Me.b4.TabIndex = 4
        Me.b4.Text = "4"
        Me.b4.UseVisualStyleBackColor = True
        '
        'b5
        '
        Me.b5.ForeColor = System.Drawing.Color.White
        Me.b5.Location = New System.Drawing.Point(87, 295)
        Me.b5.Name = "b5"
        Me.b5.Size = New System.Drawing.Size(61, 26)
        Me.b5.TabIndex = 5
        Me.b5.Text = "5"
        Me.b5.UseVisualStyleBackColor = True
        '
        'b6
        '
        Me.b6.ForeColor = System.Drawing.Color.White
        Me.b6.Location = New System.Drawing.Point(149, 295)
        Me.b6.Name = "b6"
        Me.b6.Size = New System.Drawing.Size(51, 26)
        Me.b6.TabIndex = 6
        Me.b6.Text = "6"
        Me.b6.UseVisualStyleBackColor = True
        '
        'b7
        '
        Me.b7.ForeColor = System.Drawing.Color.White
        Me.b7.Location = New System.Drawing.Point(35, 322)
        Me.b7.Name = "b7"
        Me.b7.Size = New System.Drawing.Size(51, 26)
        Me.b7.TabIndex = 7
        Me.b7.Text = "7"
        Me.b7.UseVisualStyleBackColor = True
        '
        'b8
        '
        Me.b8.ForeColor = System.Drawing.Color.White
        Me.b8.Location = New System.Drawing.Point(87, 322)
        Me.b8.Name = "b8"
        Me.b8.Size = New System.Drawing.Size(61, 26)
        Me.b8.TabIndex = 8
        Me.b8.Text = "8"
        Me.b8.UseVisualStyleBackColor = True
        '
        'b9
        '
        Me.b9.ForeColor = System.Drawing.Color.White
        Me.b9.Location = New System.Drawing.Point(149, 322)
        Me.b9.Name = "b9"
        Me.b9.Size = New System.Drawing.Size(51, 26)
        Me.b9.TabIndex = 9
        Me.b9.Text = "9"
        Me.b9.UseVisualStyleBackColor = True
        '
        'b10
        '
        Me.b10.ForeColor = System.Drawing.Color.White
        Me.b10.Location = New System.Drawing.Point(35, 349)
        Me.b10.Name = "b10"
        Me.b10.Size = New System.Drawing.Size(51, 26)
        Me.b10.TabIndex = 10
        Me.b10.Text = "*"
        Me.b10.UseVisualStyleBackColor = True
        '
        'b11
        '
        Me.b11.ForeColor = System.Drawing.Color.White
        Me.b11.Location = New System.Drawing.Point(87, 349)
        Me.b11.Name = "b11"
        Me.b11.Size = New System.Drawing.Size(61, 26)
        Me.b11.TabIndex = 11
        Me.b11.Text = "0"
        Me.b11.UseVisualStyleBackColor = True
        '
        'b12
        '
        Me.b12.ForeColor = System.Drawing.Color.White
        Me.b12.Location = New System.Drawing.Point(149, 349)
        Me.b12.Name = "b12"
        Me.b12.Size = New System.Drawing.Size(51, 26)
        Me.b12.TabIndex = 12
        Me.b12.Text = "#"
        Me.b12.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.InfoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(967, 24)
        Me.MenuStrip1.TabIndex = 14
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Image = My.Resources.Resources.file_obj
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(51, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Image = My.Resources.Resources.new_file
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.NewToolStripMenuItem.Text = "&New"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = My.Resources.Resources.browse2
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.OpenToolStripMenuItem.Text = "&Open..."
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Enabled = False
        Me.SaveToolStripMenuItem.Image = My.Resources.Resources.save
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.SaveToolStripMenuItem.Text = "&Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Enabled = False
        Me.SaveAsToolStripMenuItem.Image = My.Resources.Resources.saveas
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save as..."
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = My.Resources.Resources.ico_exit
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.ExitToolStripMenuItem.Text = "&Exit"
        '
        'InfoToolStripMenuItem
        '
        Me.InfoToolStripMenuItem.Image = My.Resources.Resources.innerinterface_public_obj
        Me.InfoToolStripMenuItem.Name = "InfoToolStripMenuItem"
        Me.InfoToolStripMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.InfoToolStripMenuItem.Text = "&Info"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 645)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(967, 22)
        Me.StatusStrip1.TabIndex = 15
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(522, 17)
        Me.ToolStripStatusLabel1.Text = "Created by: Author One, Author Two    Thanks: Helper One, Helper Two, Helper Three, Helper Four, Helper Five "
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 27)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label25)
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnJoyBottom)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnJoyTop)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnSet)
        Me.SplitContainer1.Panel1.Controls.Add(Me.bSR4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.bSR3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.bSR2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.bSR1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.bSl4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.bSl3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.bSl2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.bSl1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnSoftKeys)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnBackLine)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnSoftKeysBar)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnColorMusic)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnColorLeft)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnColorRight)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnReset)
        Me.SplitContainer1.Panel1.Controls.Add(Me.bColor)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnDisplay)
        Me.SplitContainer1.Panel1.Controls.Add(Me.b1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.b2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.b12)
        Me.SplitContainer1.Panel1.Controls.Add(Me.b3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.b11)
        Me.SplitContainer1.Panel1.Controls.Add(Me.b4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.b10)
        Me.SplitContainer1.Panel1.Controls.Add(Me.b5)
        Me.SplitContainer1.Panel1.Controls.Add(Me.b9)
        Me.SplitContainer1.Panel1.Controls.Add(Me.b6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.b8)
        Me.SplitContainer1.Panel1.Controls.Add(Me.b7)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer1.Size = New System.Drawing.Size(967, 615)
        Me.SplitContainer1.SplitterDistance = 240
        Me.SplitContainer1.TabIndex = 16
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(68, 403)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(107, 13)
        Me.Label25.TabIndex = 37
        Me.Label25.Text = "Used in this BLE File:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer3.Location = New System.Drawing.Point(6, 417)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.lvLeds)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label11)
        Me.SplitContainer3.Panel2.Controls.Add(Me.lvColorLeds)
        Me.SplitContainer3.Size = New System.Drawing.Size(223, 161)
        Me.SplitContainer3.SplitterDistance = 80
        Me.SplitContainer3.TabIndex = 36
        '
        'lvLeds
        '
        Me.lvLeds.AllowDrop = True
        Me.lvLeds.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10})
        Me.lvLeds.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvLeds.FullRowSelect = True
        Me.lvLeds.HideSelection = False
        Me.lvLeds.Location = New System.Drawing.Point(0, 0)
        Me.lvLeds.MultiSelect = False
        Me.lvLeds.Name = "lvLeds"
        Me.lvLeds.Size = New System.Drawing.Size(219, 76)
        Me.lvLeds.TabIndex = 33
        Me.lvLeds.UseCompatibleStateImageBehavior = False
        Me.lvLeds.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "LedID"
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Position - In Model Config"
        Me.ColumnHeader10.Width = 135
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 4)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(74, 13)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "Color LedID`s:"
        '
        'lvColorLeds
        '
        Me.lvColorLeds.AllowDrop = True
        Me.lvColorLeds.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvColorLeds.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader12})
        Me.lvColorLeds.FullRowSelect = True
        Me.lvColorLeds.HideSelection = False
        Me.lvColorLeds.Location = New System.Drawing.Point(0, 20)
        Me.lvColorLeds.MultiSelect = False
        Me.lvColorLeds.Name = "lvColorLeds"
        Me.lvColorLeds.Size = New System.Drawing.Size(219, 53)
        Me.lvColorLeds.TabIndex = 34
        Me.lvColorLeds.UseCompatibleStateImageBehavior = False
        Me.lvColorLeds.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "LedID"
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Position - In Model Config"
        Me.ColumnHeader12.Width = 135
        '
        'btnJoyBottom
        '
        Me.btnJoyBottom.ForeColor = System.Drawing.Color.White
        Me.btnJoyBottom.Location = New System.Drawing.Point(82, 241)
        Me.btnJoyBottom.Name = "btnJoyBottom"
        Me.btnJoyBottom.Size = New System.Drawing.Size(73, 21)
        Me.btnJoyBottom.TabIndex = 32
        Me.btnJoyBottom.Text = "JoyBottom"
        Me.btnJoyBottom.UseVisualStyleBackColor = True
        '
        'btnJoyTop
        '
        Me.btnJoyTop.ForeColor = System.Drawing.Color.White
        Me.btnJoyTop.Location = New System.Drawing.Point(82, 190)
        Me.btnJoyTop.Name = "btnJoyTop"
        Me.btnJoyTop.Size = New System.Drawing.Size(73, 21)
        Me.btnJoyTop.TabIndex = 31
        Me.btnJoyTop.Text = "JoyTop"
        Me.btnJoyTop.UseVisualStyleBackColor = True
        '
        'btnSet
        '
        Me.btnSet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSet.Image = My.Resources.Resources._on
        Me.btnSet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSet.Location = New System.Drawing.Point(86, 584)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(75, 23)
        Me.btnSet.TabIndex = 30
        Me.btnSet.Text = "All On"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'bSR4
        '
        Me.bSR4.ForeColor = System.Drawing.Color.White
        Me.bSR4.Location = New System.Drawing.Point(201, 349)
        Me.bSR4.Name = "bSR4"
        Me.bSR4.Size = New System.Drawing.Size(29, 26)
        Me.bSR4.TabIndex = 29
        Me.bSR4.Text = "sR"
        Me.bSR4.UseVisualStyleBackColor = True
        '
        'bSR3
        '
        Me.bSR3.ForeColor = System.Drawing.Color.White
        Me.bSR3.Location = New System.Drawing.Point(201, 322)
        Me.bSR3.Name = "bSR3"
        Me.bSR3.Size = New System.Drawing.Size(29, 26)
        Me.bSR3.TabIndex = 28
        Me.bSR3.Text = "sR"
        Me.bSR3.UseVisualStyleBackColor = True
        '
        'bSR2
        '
        Me.bSR2.ForeColor = System.Drawing.Color.White
        Me.bSR2.Location = New System.Drawing.Point(201, 295)
        Me.bSR2.Name = "bSR2"
        Me.bSR2.Size = New System.Drawing.Size(29, 26)
        Me.bSR2.TabIndex = 27
        Me.bSR2.Text = "sR"
        Me.bSR2.UseVisualStyleBackColor = True
        '
        'bSR1
        '
        Me.bSR1.ForeColor = System.Drawing.Color.White
        Me.bSR1.Location = New System.Drawing.Point(201, 268)
        Me.bSR1.Name = "bSR1"
        Me.bSR1.Size = New System.Drawing.Size(29, 26)
        Me.bSR1.TabIndex = 26
        Me.bSR1.Text = "sR"
        Me.bSR1.UseVisualStyleBackColor = True
        '
        'bSl4
        '
        Me.bSl4.ForeColor = System.Drawing.Color.White
        Me.bSl4.Location = New System.Drawing.Point(6, 349)
        Me.bSl4.Name = "bSl4"
        Me.bSl4.Size = New System.Drawing.Size(29, 26)
        Me.bSl4.TabIndex = 25
        Me.bSl4.Text = "sL"
        Me.bSl4.UseVisualStyleBackColor = True
        '
        'bSl3
        '
        Me.bSl3.ForeColor = System.Drawing.Color.White
        Me.bSl3.Location = New System.Drawing.Point(6, 322)
        Me.bSl3.Name = "bSl3"
        Me.bSl3.Size = New System.Drawing.Size(29, 26)
        Me.bSl3.TabIndex = 24
        Me.bSl3.Text = "sL"
        Me.bSl3.UseVisualStyleBackColor = True
        '
        'bSl2
        '
        Me.bSl2.ForeColor = System.Drawing.Color.White
        Me.bSl2.Location = New System.Drawing.Point(6, 295)
        Me.bSl2.Name = "bSl2"
        Me.bSl2.Size = New System.Drawing.Size(29, 26)
        Me.bSl2.TabIndex = 23
        Me.bSl2.Text = "sL"
        Me.bSl2.UseVisualStyleBackColor = True
        '
        'bSl1
        '
        Me.bSl1.ForeColor = System.Drawing.Color.White
        Me.bSl1.Location = New System.Drawing.Point(6, 268)
        Me.bSl1.Name = "bSl1"
        Me.bSl1.Size = New System.Drawing.Size(29, 26)
        Me.bSl1.TabIndex = 22
        Me.bSl1.Text = "sL"
        Me.bSl1.UseVisualStyleBackColor = True
        '
        'btnSoftKeys
        '
        Me.btnSoftKeys.ForeColor = System.Drawing.Color.White
        Me.btnSoftKeys.Location = New System.Drawing.Point(6, 160)
        Me.btnSoftKeys.Name = "btnSoftKeys"
        Me.btnSoftKeys.Size = New System.Drawing.Size(224, 26)
        Me.btnSoftKeys.TabIndex = 21
        Me.btnSoftKeys.Text = "SoftKeys + sL + sR"
        Me.btnSoftKeys.UseVisualStyleBackColor = True
        '
        'btnBackLine
        '
        Me.btnBackLine.ForeColor = System.Drawing.Color.White
        Me.btnBackLine.Location = New System.Drawing.Point(6, 380)
        Me.btnBackLine.Name = "btnBackLine"
        Me.btnBackLine.Size = New System.Drawing.Size(224, 20)
        Me.btnBackLine.TabIndex = 20
        Me.btnBackLine.Text = "BackLines"
        Me.btnBackLine.UseVisualStyleBackColor = True
        '
        'btnSoftKeysBar
        '
        Me.btnSoftKeysBar.ForeColor = System.Drawing.Color.White
        Me.btnSoftKeysBar.Location = New System.Drawing.Point(6, 130)
        Me.btnSoftKeysBar.Name = "btnSoftKeysBar"
        Me.btnSoftKeysBar.Size = New System.Drawing.Size(224, 26)
        Me.btnSoftKeysBar.TabIndex = 19
        Me.btnSoftKeysBar.Text = "SoftBar"
        Me.btnSoftKeysBar.UseVisualStyleBackColor = True
        '
        'btnColorMusic
        '
        Me.btnColorMusic.ForeColor = System.Drawing.Color.White
        Me.btnColorMusic.Location = New System.Drawing.Point(6, 101)
        Me.btnColorMusic.Name = "btnColorMusic"
        Me.btnColorMusic.Size = New System.Drawing.Size(224, 26)
        Me.btnColorMusic.TabIndex = 18
        Me.btnColorMusic.Text = "Walkman (ColorMusic)"
        Me.btnColorMusic.UseVisualStyleBackColor = True
        '
        'btnColorLeft
        '
        Me.btnColorLeft.ForeColor = System.Drawing.Color.White
        Me.btnColorLeft.Location = New System.Drawing.Point(6, 190)
        Me.btnColorLeft.Name = "btnColorLeft"
        Me.btnColorLeft.Size = New System.Drawing.Size(70, 72)
        Me.btnColorLeft.TabIndex = 16
        Me.btnColorLeft.Text = "Color Left"
        Me.btnColorLeft.UseVisualStyleBackColor = True
        '
        'btnColorRight
        '
        Me.btnColorRight.ForeColor = System.Drawing.Color.White
        Me.btnColorRight.Location = New System.Drawing.Point(161, 190)
        Me.btnColorRight.Name = "btnColorRight"
        Me.btnColorRight.Size = New System.Drawing.Size(69, 72)
        Me.btnColorRight.TabIndex = 15
        Me.btnColorRight.Text = "Color Right"
        Me.btnColorRight.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnReset.Image = My.Resources.Resources.off
        Me.btnReset.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReset.Location = New System.Drawing.Point(6, 584)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(75, 23)
        Me.btnReset.TabIndex = 2
        Me.btnReset.Text = "All Off"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'bColor
        '
        Me.bColor.ForeColor = System.Drawing.Color.White
        Me.bColor.Location = New System.Drawing.Point(82, 211)
        Me.bColor.Name = "bColor"
        Me.bColor.Size = New System.Drawing.Size(73, 30)
        Me.bColor.TabIndex = 13
        Me.bColor.Text = "Joy Bar"
        Me.bColor.UseVisualStyleBackColor = True
        '
        'b1
        '
        Me.b1.ForeColor = System.Drawing.Color.White
        Me.b1.Location = New System.Drawing.Point(35, 268)
        Me.b1.Name = "b1"
        Me.b1.Size = New System.Drawing.Size(51, 26)
        Me.b1.TabIndex = 1
        Me.b1.Text = "1"
        Me.b1.UseVisualStyleBackColor = True
        '
        'SplitContainer4
        '
        Me.SplitContainer4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.btnStop)
        Me.SplitContainer4.Panel2.Controls.Add(Me.btnClearLog)
        Me.SplitContainer4.Panel2.Controls.Add(Me.btnPlay)
        Me.SplitContainer4.Panel2.Controls.Add(Me.rtbLog)
        Me.SplitContainer4.Panel2.Controls.Add(Me.chbSkeepRepeat)
        Me.SplitContainer4.Size = New System.Drawing.Size(723, 615)
        Me.SplitContainer4.SplitterDistance = 535
        Me.SplitContainer4.TabIndex = 29
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer5)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnInsert)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnAddNew)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lP1)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnColor)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbP1)
        Me.SplitContainer2.Panel2.Controls.Add(Me.cbCommand)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lP2)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnMoveDown)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbP2)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnMoveUp)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lP3)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnDeleteAll)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbP3)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnDelete)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lP4)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbDescription)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbP4)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label8)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lP5)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbP6)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbP5)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lP6)
        Me.SplitContainer2.Size = New System.Drawing.Size(723, 535)
        Me.SplitContainer2.SplitterDistance = 444
        Me.SplitContainer2.TabIndex = 27
        '
        'SplitContainer5
        '
        Me.SplitContainer5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer5.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer5.Name = "SplitContainer5"
        Me.SplitContainer5.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label16)
        Me.SplitContainer5.Panel1.Controls.Add(Me.btnSaveConfig)
        Me.SplitContainer5.Panel1.Controls.Add(Me.cmbModel)
        Me.SplitContainer5.Panel1.Controls.Add(Me.btnAddNewModel)
        Me.SplitContainer5.Panel1.Controls.Add(Me.GroupBox1)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.SplitContainer6)
        Me.SplitContainer5.Size = New System.Drawing.Size(723, 444)
        Me.SplitContainer5.SplitterDistance = 256
        Me.SplitContainer5.TabIndex = 58
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(39, 13)
        Me.Label16.TabIndex = 53
        Me.Label16.Text = "Model:"
        '
        'btnSaveConfig
        '
        Me.btnSaveConfig.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveConfig.Image = My.Resources.Resources.save
        Me.btnSaveConfig.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveConfig.Location = New System.Drawing.Point(627, 5)
        Me.btnSaveConfig.Name = "btnSaveConfig"
        Me.btnSaveConfig.Size = New System.Drawing.Size(91, 23)
        Me.btnSaveConfig.TabIndex = 57
        Me.btnSaveConfig.Text = "Save Config"
        Me.btnSaveConfig.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSaveConfig.UseVisualStyleBackColor = True
        '
        'cmbModel
        '
        Me.cmbModel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModel.FormattingEnabled = True
        Me.cmbModel.Location = New System.Drawing.Point(64, 5)
        Me.cmbModel.Name = "cmbModel"
        Me.cmbModel.Size = New System.Drawing.Size(148, 21)
        Me.cmbModel.TabIndex = 54
        '
        'btnAddNewModel
        '
        Me.btnAddNewModel.Image = My.Resources.Resources.add
        Me.btnAddNewModel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddNewModel.Location = New System.Drawing.Point(218, 5)
        Me.btnAddNewModel.Name = "btnAddNewModel"
        Me.btnAddNewModel.Size = New System.Drawing.Size(106, 23)
        Me.btnAddNewModel.TabIndex = 56
        Me.btnAddNewModel.Text = "Add New Model"
        Me.btnAddNewModel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAddNewModel.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.tbJoyBarBottomLedId)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.tbJoyBarTopLedId)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.tbJoyBarOneLedId)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.cbJoyBarMode2)
        Me.GroupBox1.Controls.Add(Me.cbJoyBarMode1)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.tbSoftKeysLedId)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.tbBackLinesLedId)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.cbKeyboardMode1)
        Me.GroupBox1.Controls.Add(Me.tbColorMusicLedId)
        Me.GroupBox1.Controls.Add(Me.cbKeyboardMode2)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.cbKeyboardMode3)
        Me.GroupBox1.Controls.Add(Me.tbSoftBarLedId)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.tbDisplayLedId)
        Me.GroupBox1.Controls.Add(Me.tbM1TopLedId)
        Me.GroupBox1.Controls.Add(Me.tbM1BottomLedId)
        Me.GroupBox1.Controls.Add(Me.tbM3OneLedId)
        Me.GroupBox1.Controls.Add(Me.tbM2LeftLedId)
        Me.GroupBox1.Controls.Add(Me.tbM2RightLedId)
        Me.GroupBox1.Location = New System.Drawing.Point(1, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(719, 218)
        Me.GroupBox1.TabIndex = 55
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "LedIDs:"
        '
        'tbJoyBarBottomLedId
        '
        Me.tbJoyBarBottomLedId.Location = New System.Drawing.Point(214, 93)
        Me.tbJoyBarBottomLedId.MaxLength = 2
        Me.tbJoyBarBottomLedId.Name = "tbJoyBarBottomLedId"
        Me.tbJoyBarBottomLedId.Size = New System.Drawing.Size(44, 20)
        Me.tbJoyBarBottomLedId.TabIndex = 62
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(168, 96)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(43, 13)
        Me.Label24.TabIndex = 61
        Me.Label24.Text = "Bottom:"
        '
        'tbJoyBarTopLedId
        '
        Me.tbJoyBarTopLedId.Location = New System.Drawing.Point(214, 72)
        Me.tbJoyBarTopLedId.MaxLength = 2
        Me.tbJoyBarTopLedId.Name = "tbJoyBarTopLedId"
        Me.tbJoyBarTopLedId.Size = New System.Drawing.Size(44, 20)
        Me.tbJoyBarTopLedId.TabIndex = 60
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(168, 75)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(29, 13)
        Me.Label23.TabIndex = 59
        Me.Label23.Text = "Top:"
        '
        'tbJoyBarOneLedId
        '
        Me.tbJoyBarOneLedId.Location = New System.Drawing.Point(121, 72)
        Me.tbJoyBarOneLedId.MaxLength = 2
        Me.tbJoyBarOneLedId.Name = "tbJoyBarOneLedId"
        Me.tbJoyBarOneLedId.Size = New System.Drawing.Size(44, 20)
        Me.tbJoyBarOneLedId.TabIndex = 58
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(64, 75)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(30, 13)
        Me.Label22.TabIndex = 57
        Me.Label22.Text = "One:"
        '
        'cbJoyBarMode2
        '
        Me.cbJoyBarMode2.AutoSize = True
        Me.cbJoyBarMode2.Location = New System.Drawing.Point(171, 51)
        Me.cbJoyBarMode2.Name = "cbJoyBarMode2"
        Me.cbJoyBarMode2.Size = New System.Drawing.Size(62, 17)
        Me.cbJoyBarMode2.TabIndex = 56
        Me.cbJoyBarMode2.Text = "Mode 2"
        Me.cbJoyBarMode2.UseVisualStyleBackColor = True
        '
        'cbJoyBarMode1
        '
        Me.cbJoyBarMode1.AutoSize = True
        Me.cbJoyBarMode1.Location = New System.Drawing.Point(67, 52)
        Me.cbJoyBarMode1.Name = "cbJoyBarMode1"
        Me.cbJoyBarMode1.Size = New System.Drawing.Size(62, 17)
        Me.cbJoyBarMode1.TabIndex = 55
        Me.cbJoyBarMode1.Text = "Mode 1"
        Me.cbJoyBarMode1.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(7, 52)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(42, 13)
        Me.Label21.TabIndex = 54
        Me.Label21.Text = "JoyBar:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.tbColorRightLedId)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.tbColorLeftLedId)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Location = New System.Drawing.Point(415, 126)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(200, 68)
        Me.GroupBox2.TabIndex = 53
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Color LedIDs"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label20.Location = New System.Drawing.Point(138, 47)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 13)
        Me.Label20.TabIndex = 58
        Me.Label20.Text = "Default: 2"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label19.Location = New System.Drawing.Point(47, 47)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(53, 13)
        Me.Label19.TabIndex = 57
        Me.Label19.Text = "Default: 1"
        '
        'tbColorRightLedId
        '
        Me.tbColorRightLedId.Location = New System.Drawing.Point(141, 24)
        Me.tbColorRightLedId.MaxLength = 2
        Me.tbColorRightLedId.Name = "tbColorRightLedId"
        Me.tbColorRightLedId.Size = New System.Drawing.Size(44, 20)
        Me.tbColorRightLedId.TabIndex = 56
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(100, 27)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(35, 13)
        Me.Label18.TabIndex = 55
        Me.Label18.Text = "Right:"
        '
        'tbColorLeftLedId
        '
        Me.tbColorLeftLedId.Location = New System.Drawing.Point(50, 24)
        Me.tbColorLeftLedId.MaxLength = 2
        Me.tbColorLeftLedId.Name = "tbColorLeftLedId"
        Me.tbColorLeftLedId.Size = New System.Drawing.Size(44, 20)
        Me.tbColorLeftLedId.TabIndex = 54
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(9, 27)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(28, 13)
        Me.Label17.TabIndex = 54
        Me.Label17.Text = "Left:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Display:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 117)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Keyboard:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(64, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "Top:"
        '
        'tbSoftKeysLedId
        '
        Me.tbSoftKeysLedId.Location = New System.Drawing.Point(67, 189)
        Me.tbSoftKeysLedId.MaxLength = 2
        Me.tbSoftKeysLedId.Name = "tbSoftKeysLedId"
        Me.tbSoftKeysLedId.Size = New System.Drawing.Size(44, 20)
        Me.tbSoftKeysLedId.TabIndex = 52
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(64, 168)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Bottom:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(7, 192)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 13)
        Me.Label15.TabIndex = 51
        Me.Label15.Text = "SoftKeys:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(168, 144)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(28, 13)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "Left:"
        '
        'tbBackLinesLedId
        '
        Me.tbBackLinesLedId.Location = New System.Drawing.Point(405, 18)
        Me.tbBackLinesLedId.MaxLength = 2
        Me.tbBackLinesLedId.Name = "tbBackLinesLedId"
        Me.tbBackLinesLedId.Size = New System.Drawing.Size(44, 20)
        Me.tbBackLinesLedId.TabIndex = 50
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(168, 168)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 13)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "Right:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(339, 21)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(60, 13)
        Me.Label14.TabIndex = 49
        Me.Label14.Text = "BackLines:"
        '
        'cbKeyboardMode1
        '
        Me.cbKeyboardMode1.AutoSize = True
        Me.cbKeyboardMode1.Location = New System.Drawing.Point(67, 117)
        Me.cbKeyboardMode1.Name = "cbKeyboardMode1"
        Me.cbKeyboardMode1.Size = New System.Drawing.Size(62, 17)
        Me.cbKeyboardMode1.TabIndex = 22
        Me.cbKeyboardMode1.Text = "Mode 1"
        Me.cbKeyboardMode1.UseVisualStyleBackColor = True
        '
        'tbColorMusicLedId
        '
        Me.tbColorMusicLedId.Location = New System.Drawing.Point(289, 18)
        Me.tbColorMusicLedId.MaxLength = 2
        Me.tbColorMusicLedId.Name = "tbColorMusicLedId"
        Me.tbColorMusicLedId.Size = New System.Drawing.Size(44, 20)
        Me.tbColorMusicLedId.TabIndex = 48
        '
        'cbKeyboardMode2
        '
        Me.cbKeyboardMode2.AutoSize = True
        Me.cbKeyboardMode2.Location = New System.Drawing.Point(171, 116)
        Me.cbKeyboardMode2.Name = "cbKeyboardMode2"
        Me.cbKeyboardMode2.Size = New System.Drawing.Size(62, 17)
        Me.cbKeyboardMode2.TabIndex = 34
        Me.cbKeyboardMode2.Text = "Mode 2"
        Me.cbKeyboardMode2.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(221, 21)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 13)
        Me.Label13.TabIndex = 47
        Me.Label13.Text = "ColorMusic:"
        '
        'cbKeyboardMode3
        '
        Me.cbKeyboardMode3.AutoSize = True
        Me.cbKeyboardMode3.Location = New System.Drawing.Point(272, 116)
        Me.cbKeyboardMode3.Name = "cbKeyboardMode3"
        Me.cbKeyboardMode3.Size = New System.Drawing.Size(62, 17)
        Me.cbKeyboardMode3.TabIndex = 35
        Me.cbKeyboardMode3.Text = "Mode 3"
        Me.cbKeyboardMode3.UseVisualStyleBackColor = True
        '
        'tbSoftBarLedId
        '
        Me.tbSoftBarLedId.Location = New System.Drawing.Point(171, 18)
        Me.tbSoftBarLedId.MaxLength = 2
        Me.tbSoftBarLedId.Name = "tbSoftBarLedId"
        Me.tbSoftBarLedId.Size = New System.Drawing.Size(44, 20)
        Me.tbSoftBarLedId.TabIndex = 46
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(269, 143)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(30, 13)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "One:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(120, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 13)
        Me.Label12.TabIndex = 45
        Me.Label12.Text = "SoftBar:"
        '
        'tbDisplayLedId
        '
        Me.tbDisplayLedId.Location = New System.Drawing.Point(67, 18)
        Me.tbDisplayLedId.MaxLength = 2
        Me.tbDisplayLedId.Name = "tbDisplayLedId"
        Me.tbDisplayLedId.Size = New System.Drawing.Size(44, 20)
        Me.tbDisplayLedId.TabIndex = 37
        '
        'tbM1TopLedId
        '
        Me.tbM1TopLedId.Location = New System.Drawing.Point(121, 140)
        Me.tbM1TopLedId.MaxLength = 2
        Me.tbM1TopLedId.Name = "tbM1TopLedId"
        Me.tbM1TopLedId.Size = New System.Drawing.Size(44, 20)
        Me.tbM1TopLedId.TabIndex = 38
        '
        'tbM1BottomLedId
        '
        Me.tbM1BottomLedId.Location = New System.Drawing.Point(121, 161)
        Me.tbM1BottomLedId.MaxLength = 2
        Me.tbM1BottomLedId.Name = "tbM1BottomLedId"
        Me.tbM1BottomLedId.Size = New System.Drawing.Size(44, 20)
        Me.tbM1BottomLedId.TabIndex = 39
        '
        'tbM3OneLedId
        '
        Me.tbM3OneLedId.Location = New System.Drawing.Point(310, 137)
        Me.tbM3OneLedId.MaxLength = 2
        Me.tbM3OneLedId.Name = "tbM3OneLedId"
        Me.tbM3OneLedId.Size = New System.Drawing.Size(44, 20)
        Me.tbM3OneLedId.TabIndex = 42
        '
        'tbM2LeftLedId
        '
        Me.tbM2LeftLedId.Location = New System.Drawing.Point(214, 139)
        Me.tbM2LeftLedId.MaxLength = 2
        Me.tbM2LeftLedId.Name = "tbM2LeftLedId"
        Me.tbM2LeftLedId.Size = New System.Drawing.Size(44, 20)
        Me.tbM2LeftLedId.TabIndex = 40
        '
        'tbM2RightLedId
        '
        Me.tbM2RightLedId.Location = New System.Drawing.Point(214, 161)
        Me.tbM2RightLedId.MaxLength = 2
        Me.tbM2RightLedId.Name = "tbM2RightLedId"
        Me.tbM2RightLedId.Size = New System.Drawing.Size(44, 20)
        Me.tbM2RightLedId.TabIndex = 41
        '
        'SplitContainer6
        '
        Me.SplitContainer6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer6.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer6.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer6.Name = "SplitContainer6"
        '
        'SplitContainer6.Panel1
        '
        Me.SplitContainer6.Panel1.Controls.Add(Me.lvBleCommands)
        Me.SplitContainer6.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer6.Panel1.Controls.Add(Me.tbVersion)
        '
        'SplitContainer6.Panel2
        '
        Me.SplitContainer6.Panel2.Controls.Add(Me.Label26)
        Me.SplitContainer6.Panel2.Controls.Add(Me.lvSkeepCommands)
        Me.SplitContainer6.Size = New System.Drawing.Size(719, 180)
        Me.SplitContainer6.SplitterDistance = 511
        Me.SplitContainer6.TabIndex = 26
        '
        'lvBleCommands
        '
        Me.lvBleCommands.AllowDrop = True
        Me.lvBleCommands.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvBleCommands.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.lvBleCommands.ContextMenuStrip = Me.cmsCommandsList
        Me.lvBleCommands.FullRowSelect = True
        Me.lvBleCommands.HideSelection = False
        Me.lvBleCommands.Location = New System.Drawing.Point(0, 23)
        Me.lvBleCommands.MultiSelect = False
        Me.lvBleCommands.Name = "lvBleCommands"
        Me.lvBleCommands.Size = New System.Drawing.Size(511, 157)
        Me.lvBleCommands.TabIndex = 0
        Me.lvBleCommands.UseCompatibleStateImageBehavior = False
        Me.lvBleCommands.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "#"
        Me.ColumnHeader1.Width = 50
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Command (Hex ID - Name)"
        Me.ColumnHeader2.Width = 140
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "param1"
        Me.ColumnHeader3.Width = 50
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "param2"
        Me.ColumnHeader4.Width = 50
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "param3"
        Me.ColumnHeader5.Width = 50
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "param4"
        Me.ColumnHeader6.Width = 50
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "param5"
        Me.ColumnHeader7.Width = 50
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "param6"
        Me.ColumnHeader8.Width = 50
        '
        'cmsCommandsList
        '
        Me.cmsCommandsList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddNewToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.InsertNewToolStripMenuItem, Me.ToolStripMenuItem1, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem})
        Me.cmsCommandsList.Name = "cmsCommandsList"
        Me.cmsCommandsList.Size = New System.Drawing.Size(136, 120)
        '
        'AddNewToolStripMenuItem
        '
        Me.AddNewToolStripMenuItem.Image = My.Resources.Resources.add
        Me.AddNewToolStripMenuItem.Name = "AddNewToolStripMenuItem"
        Me.AddNewToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.AddNewToolStripMenuItem.Text = "&Add New"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Image = My.Resources.Resources.i_delete
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.DeleteToolStripMenuItem.Text = "&Delete"
        '
        'InsertNewToolStripMenuItem
        '
        Me.InsertNewToolStripMenuItem.Image = My.Resources.Resources.insert
        Me.InsertNewToolStripMenuItem.Name = "InsertNewToolStripMenuItem"
        Me.InsertNewToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.InsertNewToolStripMenuItem.Text = "&InsertNew"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(132, 6)
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Image = My.Resources.Resources.copy
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.CopyToolStripMenuItem.Text = "&Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Image = My.Resources.Resources.paste
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.PasteToolStripMenuItem.Text = "&Paste"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Version:"
        '
        'tbVersion
        '
        Me.tbVersion.Location = New System.Drawing.Point(66, 2)
        Me.tbVersion.Name = "tbVersion"
        Me.tbVersion.Size = New System.Drawing.Size(44, 20)
        Me.tbVersion.TabIndex = 24
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(3, 5)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(108, 13)
        Me.Label26.TabIndex = 26
        Me.Label26.Text = "Skeeped Commands:"
        '
        'lvSkeepCommands
        '
        Me.lvSkeepCommands.AllowDrop = True
        Me.lvSkeepCommands.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvSkeepCommands.CheckBoxes = True
        Me.lvSkeepCommands.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13, Me.ColumnHeader14})
        Me.lvSkeepCommands.FullRowSelect = True
        Me.lvSkeepCommands.HideSelection = False
        Me.lvSkeepCommands.Location = New System.Drawing.Point(3, 23)
        Me.lvSkeepCommands.MultiSelect = False
        Me.lvSkeepCommands.Name = "lvSkeepCommands"
        Me.lvSkeepCommands.Size = New System.Drawing.Size(199, 157)
        Me.lvSkeepCommands.TabIndex = 25
        Me.lvSkeepCommands.UseCompatibleStateImageBehavior = False
        Me.lvSkeepCommands.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "#"
        Me.ColumnHeader13.Width = 50
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Command (Hex ID - Name)"
        Me.ColumnHeader14.Width = 140
        '
        'btnInsert
        '
        Me.btnInsert.Enabled = False
        Me.btnInsert.Image = My.Resources.Resources.insert
        Me.btnInsert.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnInsert.Location = New System.Drawing.Point(84, 55)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(80, 23)
        Me.btnInsert.TabIndex = 27
        Me.btnInsert.Text = "Insert New"
        Me.btnInsert.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnInsert.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Command #:"
        '
        'btnAddNew
        '
        Me.btnAddNew.Enabled = False
        Me.btnAddNew.Image = My.Resources.Resources.add
        Me.btnAddNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddNew.Location = New System.Drawing.Point(3, 55)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.Size = New System.Drawing.Size(75, 23)
        Me.btnAddNew.TabIndex = 26
        Me.btnAddNew.Text = "Add New"
        Me.btnAddNew.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAddNew.UseVisualStyleBackColor = True
        '
        'lP1
        '
        Me.lP1.AutoSize = True
        Me.lP1.Location = New System.Drawing.Point(256, 9)
        Me.lP1.Name = "lP1"
        Me.lP1.Size = New System.Drawing.Size(22, 13)
        Me.lP1.TabIndex = 4
        Me.lP1.Text = "p1:"
        '
        'btnColor
        '
        Me.btnColor.Enabled = False
        Me.btnColor.Image = My.Resources.Resources.iphoto
        Me.btnColor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnColor.Location = New System.Drawing.Point(195, 4)
        Me.btnColor.Name = "btnColor"
        Me.btnColor.Size = New System.Drawing.Size(55, 23)
        Me.btnColor.TabIndex = 25
        Me.btnColor.Text = "Color"
        Me.btnColor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnColor.UseVisualStyleBackColor = True
        '
        'tbP1
        '
        Me.tbP1.Enabled = False
        Me.tbP1.Location = New System.Drawing.Point(324, 5)
        Me.tbP1.Name = "tbP1"
        Me.tbP1.Size = New System.Drawing.Size(44, 20)
        Me.tbP1.TabIndex = 5
        '
        'cbCommand
        '
        Me.cbCommand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCommand.Enabled = False
        Me.cbCommand.FormattingEnabled = True
        Me.cbCommand.Location = New System.Drawing.Point(76, 5)
        Me.cbCommand.Name = "cbCommand"
        Me.cbCommand.Size = New System.Drawing.Size(113, 21)
        Me.cbCommand.TabIndex = 22
        '
        'lP2
        '
        Me.lP2.AutoSize = True
        Me.lP2.Location = New System.Drawing.Point(373, 8)
        Me.lP2.Name = "lP2"
        Me.lP2.Size = New System.Drawing.Size(22, 13)
        Me.lP2.TabIndex = 6
        Me.lP2.Text = "p2:"
        '
        'btnMoveDown
        '
        Me.btnMoveDown.Enabled = False
        Me.btnMoveDown.Image = My.Resources.Resources.move_down
        Me.btnMoveDown.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMoveDown.Location = New System.Drawing.Point(383, 55)
        Me.btnMoveDown.Name = "btnMoveDown"
        Me.btnMoveDown.Size = New System.Drawing.Size(95, 23)
        Me.btnMoveDown.TabIndex = 21
        Me.btnMoveDown.Text = "Move Down"
        Me.btnMoveDown.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnMoveDown.UseVisualStyleBackColor = True
        '
        'tbP2
        '
        Me.tbP2.Enabled = False
        Me.tbP2.Location = New System.Drawing.Point(460, 5)
        Me.tbP2.Name = "tbP2"
        Me.tbP2.Size = New System.Drawing.Size(43, 20)
        Me.tbP2.TabIndex = 7
        '
        'btnMoveUp
        '
        Me.btnMoveUp.Enabled = False
        Me.btnMoveUp.Image = My.Resources.Resources.move_up
        Me.btnMoveUp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMoveUp.Location = New System.Drawing.Point(298, 55)
        Me.btnMoveUp.Name = "btnMoveUp"
        Me.btnMoveUp.Size = New System.Drawing.Size(79, 23)
        Me.btnMoveUp.TabIndex = 20
        Me.btnMoveUp.Text = "Move Up"
        Me.btnMoveUp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnMoveUp.UseVisualStyleBackColor = True
        '
        'lP3
        '
        Me.lP3.AutoSize = True
        Me.lP3.Location = New System.Drawing.Point(508, 8)
        Me.lP3.Name = "lP3"
        Me.lP3.Size = New System.Drawing.Size(22, 13)
        Me.lP3.TabIndex = 8
        Me.lP3.Text = "p3:"
        '
        'btnDeleteAll
        '
        Me.btnDeleteAll.Enabled = False
        Me.btnDeleteAll.Image = My.Resources.Resources.deleteall
        Me.btnDeleteAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeleteAll.Location = New System.Drawing.Point(563, 55)
        Me.btnDeleteAll.Name = "btnDeleteAll"
        Me.btnDeleteAll.Size = New System.Drawing.Size(76, 23)
        Me.btnDeleteAll.TabIndex = 19
        Me.btnDeleteAll.Text = "Delete All"
        Me.btnDeleteAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDeleteAll.UseVisualStyleBackColor = True
        '
        'tbP3
        '
        Me.tbP3.Enabled = False
        Me.tbP3.Location = New System.Drawing.Point(600, 5)
        Me.tbP3.Name = "tbP3"
        Me.tbP3.Size = New System.Drawing.Size(41, 20)
        Me.tbP3.TabIndex = 9
        '
        'btnDelete
        '
        Me.btnDelete.Enabled = False
        Me.btnDelete.Image = My.Resources.Resources.delete
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(484, 55)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(73, 23)
        Me.btnDelete.TabIndex = 18
        Me.btnDelete.Text = "Delete  "
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'lP4
        '
        Me.lP4.AutoSize = True
        Me.lP4.Location = New System.Drawing.Point(256, 32)
        Me.lP4.Name = "lP4"
        Me.lP4.Size = New System.Drawing.Size(22, 13)
        Me.lP4.TabIndex = 10
        Me.lP4.Text = "p4:"
        '
        'tbDescription
        '
        Me.tbDescription.Location = New System.Drawing.Point(77, 29)
        Me.tbDescription.Name = "tbDescription"
        Me.tbDescription.ReadOnly = True
        Me.tbDescription.Size = New System.Drawing.Size(173, 20)
        Me.tbDescription.TabIndex = 17
        '
        'tbP4
        '
        Me.tbP4.Enabled = False
        Me.tbP4.Location = New System.Drawing.Point(324, 28)
        Me.tbP4.Name = "tbP4"
        Me.tbP4.Size = New System.Drawing.Size(44, 20)
        Me.tbP4.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Description:"
        '
        'lP5
        '
        Me.lP5.AutoSize = True
        Me.lP5.Location = New System.Drawing.Point(373, 31)
        Me.lP5.Name = "lP5"
        Me.lP5.Size = New System.Drawing.Size(22, 13)
        Me.lP5.TabIndex = 12
        Me.lP5.Text = "p5:"
        '
        'tbP6
        '
        Me.tbP6.Enabled = False
        Me.tbP6.Location = New System.Drawing.Point(600, 28)
        Me.tbP6.Name = "tbP6"
        Me.tbP6.Size = New System.Drawing.Size(41, 20)
        Me.tbP6.TabIndex = 15
        '
        'tbP5
        '
        Me.tbP5.Enabled = False
        Me.tbP5.Location = New System.Drawing.Point(460, 28)
        Me.tbP5.Name = "tbP5"
        Me.tbP5.Size = New System.Drawing.Size(43, 20)
        Me.tbP5.TabIndex = 13
        '
        'lP6
        '
        Me.lP6.AutoSize = True
        Me.lP6.Location = New System.Drawing.Point(508, 31)
        Me.lP6.Name = "lP6"
        Me.lP6.Size = New System.Drawing.Size(22, 13)
        Me.lP6.TabIndex = 14
        Me.lP6.Text = "p6:"
        '
        'btnStop
        '
        Me.btnStop.Enabled = False
        Me.btnStop.Image = My.Resources.Resources._stop
        Me.btnStop.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStop.Location = New System.Drawing.Point(5, 36)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(75, 23)
        Me.btnStop.TabIndex = 30
        Me.btnStop.Text = "Stop"
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'btnClearLog
        '
        Me.btnClearLog.Image = My.Resources.Resources.i_delete
        Me.btnClearLog.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClearLog.Location = New System.Drawing.Point(156, 45)
        Me.btnClearLog.Name = "btnClearLog"
        Me.btnClearLog.Size = New System.Drawing.Size(75, 23)
        Me.btnClearLog.TabIndex = 29
        Me.btnClearLog.Text = "Clear Log"
        Me.btnClearLog.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClearLog.UseVisualStyleBackColor = True
        '
        'btnPlay
        '
        Me.btnPlay.Enabled = False
        Me.btnPlay.Image = My.Resources.Resources.media_play
        Me.btnPlay.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPlay.Location = New System.Drawing.Point(5, 7)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.Size = New System.Drawing.Size(75, 23)
        Me.btnPlay.TabIndex = 1
        Me.btnPlay.Text = "Play"
        Me.btnPlay.UseVisualStyleBackColor = True
        '
        'rtbLog
        '
        Me.rtbLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbLog.Location = New System.Drawing.Point(237, 3)
        Me.rtbLog.Name = "rtbLog"
        Me.rtbLog.Size = New System.Drawing.Size(477, 67)
        Me.rtbLog.TabIndex = 28
        Me.rtbLog.Text = ""
        Me.rtbLog.WordWrap = False
        '
        'chbSkeepRepeat
        '
        Me.chbSkeepRepeat.AutoSize = True
        Me.chbSkeepRepeat.Checked = True
        Me.chbSkeepRepeat.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbSkeepRepeat.Location = New System.Drawing.Point(86, 11)
        Me.chbSkeepRepeat.Name = "chbSkeepRepeat"
        Me.chbSkeepRepeat.Size = New System.Drawing.Size(145, 17)
        Me.chbSkeepRepeat.TabIndex = 2
        Me.chbSkeepRepeat.Text = "Skeep Repeat Command"
        Me.chbSkeepRepeat.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'BLEEditorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(967, 667)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "BLEEditorForm"
        Me.Text = "BLE Editor"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        Me.SplitContainer3.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        Me.SplitContainer4.Panel2.PerformLayout()
        Me.SplitContainer4.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel1.PerformLayout()
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        Me.SplitContainer5.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.SplitContainer6.Panel1.ResumeLayout(False)
        Me.SplitContainer6.Panel1.PerformLayout()
        Me.SplitContainer6.Panel2.ResumeLayout(False)
        Me.SplitContainer6.Panel2.PerformLayout()
        Me.SplitContainer6.ResumeLayout(False)
        Me.cmsCommandsList.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
