Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.ContextPanel3 = New System.Windows.Forms.ContextMenu
        Me.mnuDynamicMove = New System.Windows.Forms.MenuItem
        Me.mnuLockControl = New System.Windows.Forms.MenuItem
        Me.mnuUnlockSglControl = New System.Windows.Forms.MenuItem
        Me.mnuDeSelect = New System.Windows.Forms.MenuItem
        Me.mnuDeleteControl = New System.Windows.Forms.MenuItem
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuFileNew = New System.Windows.Forms.MenuItem
        Me.mnuOpen = New System.Windows.Forms.MenuItem
        Me.mnuSaveSELVAVO = New System.Windows.Forms.MenuItem
        Me.mnuSaveLayout = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuFileExit = New System.Windows.Forms.MenuItem
        Me.mnuOptions = New System.Windows.Forms.MenuItem
        Me.mnuOptionsDynamicMove = New System.Windows.Forms.MenuItem
        Me.mnuToolTipToggle = New System.Windows.Forms.MenuItem
        Me.mnuSettings = New System.Windows.Forms.MenuItem
        Me.mnuDefault = New System.Windows.Forms.MenuItem
        Me.mnuCursorLocation = New System.Windows.Forms.MenuItem
        Me.mnuControlLocationCheck = New System.Windows.Forms.MenuItem
        Me.mnuSelvavoOutput = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuRegister = New System.Windows.Forms.MenuItem
        Me.mnuRegisterProduct = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuHelpHelp = New System.Windows.Forms.MenuItem
        Me.mnuAboutAbout = New System.Windows.Forms.MenuItem
        Me.mnuCurLoc = New System.Windows.Forms.MenuItem
        Me.mnuControlLocation = New System.Windows.Forms.MenuItem
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnL = New System.Windows.Forms.Button
        Me.btnD = New System.Windows.Forms.Button
        Me.btnR = New System.Windows.Forms.Button
        Me.btnU = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnUnlockOne = New System.Windows.Forms.Button
        Me.btnAllVisible = New System.Windows.Forms.Button
        Me.btnInVisible = New System.Windows.Forms.Button
        Me.btnUnlockAll = New System.Windows.Forms.Button
        Me.btnLockAll = New System.Windows.Forms.Button
        Me.btnLock = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.ToolTipNewControl = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnAddNew = New System.Windows.Forms.Button
        Me.txtCtrlPropHeight = New System.Windows.Forms.TextBox
        Me.txtCtrlPropWidth = New System.Windows.Forms.TextBox
        Me.txtCtrlPropText = New System.Windows.Forms.TextBox
        Me.cboCtrlPropName = New System.Windows.Forms.ComboBox
        Me.btnEditHeightBigger = New System.Windows.Forms.Button
        Me.btnEditHeightSmall = New System.Windows.Forms.Button
        Me.btnEditWidthBigger = New System.Windows.Forms.Button
        Me.btnEditWidthSmall = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.txtEditHeight = New System.Windows.Forms.TextBox
        Me.txtEditWidth = New System.Windows.Forms.TextBox
        Me.txtEditText = New System.Windows.Forms.TextBox
        Me.btnSaveLayout = New System.Windows.Forms.Button
        Me.btnOpen = New System.Windows.Forms.Button
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider
        Me.tbControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblCtrlName = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tbControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Splitter2)
        Me.Panel1.Controls.Add(Me.Splitter1)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Location = New System.Drawing.Point(10, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(300, 200)
        Me.Panel1.TabIndex = 2
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.DarkBlue
        Me.Panel5.Controls.Add(Me.lblTitle)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(297, 20)
        Me.Panel5.TabIndex = 6
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lblTitle.Location = New System.Drawing.Point(10, 2)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(29, 17)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Title"
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter2.Location = New System.Drawing.Point(0, 197)
        Me.Splitter2.MinExtra = 0
        Me.Splitter2.MinSize = 0
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(297, 2)
        Me.Splitter2.TabIndex = 5
        Me.Splitter2.TabStop = False
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter1.Location = New System.Drawing.Point(297, 0)
        Me.Splitter1.MinExtra = 0
        Me.Splitter1.MinSize = 0
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(2, 199)
        Me.Splitter1.TabIndex = 4
        Me.Splitter1.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 199)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(299, 1)
        Me.Panel4.TabIndex = 3
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(299, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1, 200)
        Me.Panel2.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.ContextMenu = Me.ContextPanel3
        Me.Panel3.Cursor = System.Windows.Forms.Cursors.Cross
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(300, 200)
        Me.Panel3.TabIndex = 1
        '
        'ContextPanel3
        '
        Me.ContextPanel3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDynamicMove, Me.mnuLockControl, Me.mnuUnlockSglControl, Me.mnuDeSelect, Me.mnuDeleteControl})
        '
        'mnuDynamicMove
        '
        Me.mnuDynamicMove.Index = 0
        Me.mnuDynamicMove.Text = "Dynamic Move On"
        '
        'mnuLockControl
        '
        Me.mnuLockControl.Index = 1
        Me.mnuLockControl.Text = "Lock Control"
        '
        'mnuUnlockSglControl
        '
        Me.mnuUnlockSglControl.Index = 2
        Me.mnuUnlockSglControl.Text = "Unlock Control"
        '
        'mnuDeSelect
        '
        Me.mnuDeSelect.Index = 3
        Me.mnuDeSelect.Text = "Deselect Control"
        '
        'mnuDeleteControl
        '
        Me.mnuDeleteControl.Index = 4
        Me.mnuDeleteControl.Text = "Delete Control"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuOptions, Me.mnuSettings, Me.mnuHelp, Me.mnuCurLoc, Me.mnuControlLocation})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileNew, Me.mnuOpen, Me.mnuSaveSELVAVO, Me.mnuSaveLayout, Me.MenuItem4, Me.mnuFileExit})
        Me.mnuFile.Text = "&File"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Index = 0
        Me.mnuFileNew.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.mnuFileNew.Text = "&New"
        '
        'mnuOpen
        '
        Me.mnuOpen.Index = 1
        Me.mnuOpen.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.mnuOpen.Text = "&Open"
        '
        'mnuSaveSELVAVO
        '
        Me.mnuSaveSELVAVO.Index = 2
        Me.mnuSaveSELVAVO.Shortcut = System.Windows.Forms.Shortcut.CtrlK
        Me.mnuSaveSELVAVO.Text = "&SaveSELVAVO"
        '
        'mnuSaveLayout
        '
        Me.mnuSaveLayout.Index = 3
        Me.mnuSaveLayout.Shortcut = System.Windows.Forms.Shortcut.CtrlL
        Me.mnuSaveLayout.Text = "Save&Layout"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 4
        Me.MenuItem4.Text = "-"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Index = 5
        Me.mnuFileExit.Shortcut = System.Windows.Forms.Shortcut.AltF4
        Me.mnuFileExit.Text = "&Exit"
        '
        'mnuOptions
        '
        Me.mnuOptions.Index = 1
        Me.mnuOptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOptionsDynamicMove, Me.mnuToolTipToggle})
        Me.mnuOptions.Text = "&Options"
        '
        'mnuOptionsDynamicMove
        '
        Me.mnuOptionsDynamicMove.Index = 0
        Me.mnuOptionsDynamicMove.Text = "Dynamic Move"
        '
        'mnuToolTipToggle
        '
        Me.mnuToolTipToggle.Index = 1
        Me.mnuToolTipToggle.Text = "ToolTip Toogle"
        '
        'mnuSettings
        '
        Me.mnuSettings.Index = 2
        Me.mnuSettings.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDefault, Me.mnuCursorLocation, Me.mnuControlLocationCheck, Me.mnuSelvavoOutput})
        Me.mnuSettings.Text = "&Settings"
        '
        'mnuDefault
        '
        Me.mnuDefault.Index = 0
        Me.mnuDefault.Text = "Default Settings"
        '
        'mnuCursorLocation
        '
        Me.mnuCursorLocation.Index = 1
        Me.mnuCursorLocation.Text = "Cursor Location"
        '
        'mnuControlLocationCheck
        '
        Me.mnuControlLocationCheck.Index = 2
        Me.mnuControlLocationCheck.Text = "Control Location"
        '
        'mnuSelvavoOutput
        '
        Me.mnuSelvavoOutput.Index = 3
        Me.mnuSelvavoOutput.Text = "SELVAVO Output Setting"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 3
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuRegister, Me.mnuRegisterProduct, Me.MenuItem1, Me.mnuHelpHelp, Me.mnuAboutAbout})
        Me.mnuHelp.Text = "&Help"
        '
        'mnuRegister
        '
        Me.mnuRegister.Index = 0
        Me.mnuRegister.Text = "&Registration Info"
        '
        'mnuRegisterProduct
        '
        Me.mnuRegisterProduct.Index = 1
        Me.mnuRegisterProduct.Text = "Activate Product"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 2
        Me.MenuItem1.Text = "-"
        '
        'mnuHelpHelp
        '
        Me.mnuHelpHelp.Index = 3
        Me.mnuHelpHelp.Text = "&Help"
        '
        'mnuAboutAbout
        '
        Me.mnuAboutAbout.Index = 4
        Me.mnuAboutAbout.Text = "A&bout"
        '
        'mnuCurLoc
        '
        Me.mnuCurLoc.Index = 4
        Me.mnuCurLoc.Text = ""
        '
        'mnuControlLocation
        '
        Me.mnuControlLocation.Index = 5
        Me.mnuControlLocation.Text = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.GroupBox2.Controls.Add(Me.btnL)
        Me.GroupBox2.Controls.Add(Me.btnD)
        Me.GroupBox2.Controls.Add(Me.btnR)
        Me.GroupBox2.Controls.Add(Me.btnU)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(582, 264)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(155, 88)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Control Navigation"
        '
        'btnL
        '
        Me.btnL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnL.Image = CType(resources.GetObject("btnL.Image"), System.Drawing.Image)
        Me.btnL.Location = New System.Drawing.Point(32, 32)
        Me.btnL.Name = "btnL"
        Me.btnL.Size = New System.Drawing.Size(32, 32)
        Me.btnL.TabIndex = 3
        Me.ToolTipNewControl.SetToolTip(Me.btnL, "Move Control Left (Hold down button to increase speed)")
        '
        'btnD
        '
        Me.btnD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnD.Image = CType(resources.GetObject("btnD.Image"), System.Drawing.Image)
        Me.btnD.Location = New System.Drawing.Point(64, 48)
        Me.btnD.Name = "btnD"
        Me.btnD.Size = New System.Drawing.Size(32, 32)
        Me.btnD.TabIndex = 2
        Me.ToolTipNewControl.SetToolTip(Me.btnD, "Move Control Down (Hold down button to increase speed)")
        '
        'btnR
        '
        Me.btnR.BackColor = System.Drawing.Color.Transparent
        Me.btnR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnR.Image = CType(resources.GetObject("btnR.Image"), System.Drawing.Image)
        Me.btnR.Location = New System.Drawing.Point(96, 32)
        Me.btnR.Name = "btnR"
        Me.btnR.Size = New System.Drawing.Size(32, 32)
        Me.btnR.TabIndex = 1
        Me.ToolTipNewControl.SetToolTip(Me.btnR, "Move Control Right (Hold down button to increase speed)")
        '
        'btnU
        '
        Me.btnU.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnU.Image = CType(resources.GetObject("btnU.Image"), System.Drawing.Image)
        Me.btnU.Location = New System.Drawing.Point(64, 16)
        Me.btnU.Name = "btnU"
        Me.btnU.Size = New System.Drawing.Size(32, 32)
        Me.btnU.TabIndex = 0
        Me.ToolTipNewControl.SetToolTip(Me.btnU, "Move Control Up (Hold down button to increase speed)")
        '
        'btnSave
        '
        Me.btnSave.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnSave.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnSave.Location = New System.Drawing.Point(600, 520)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(72, 23)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "&SaveSELVAVO"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTipNewControl.SetToolTip(Me.btnSave, "Save SELVAVO code to file")
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.GroupBox3.Controls.Add(Me.btnUnlockOne)
        Me.GroupBox3.Controls.Add(Me.btnAllVisible)
        Me.GroupBox3.Controls.Add(Me.btnInVisible)
        Me.GroupBox3.Controls.Add(Me.btnUnlockAll)
        Me.GroupBox3.Controls.Add(Me.btnLockAll)
        Me.GroupBox3.Controls.Add(Me.btnLock)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(582, 360)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(155, 120)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Control Options"
        '
        'btnUnlockOne
        '
        Me.btnUnlockOne.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnUnlockOne.Image = CType(resources.GetObject("btnUnlockOne.Image"), System.Drawing.Image)
        Me.btnUnlockOne.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnUnlockOne.Location = New System.Drawing.Point(8, 72)
        Me.btnUnlockOne.Name = "btnUnlockOne"
        Me.btnUnlockOne.Size = New System.Drawing.Size(40, 40)
        Me.btnUnlockOne.TabIndex = 1
        Me.ToolTipNewControl.SetToolTip(Me.btnUnlockOne, "Unlock Control single Control")
        '
        'btnAllVisible
        '
        Me.btnAllVisible.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnAllVisible.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAllVisible.ForeColor = System.Drawing.Color.Green
        Me.ErrorProvider1.SetIconAlignment(Me.btnAllVisible, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.btnAllVisible.Image = CType(resources.GetObject("btnAllVisible.Image"), System.Drawing.Image)
        Me.btnAllVisible.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnAllVisible.Location = New System.Drawing.Point(104, 72)
        Me.btnAllVisible.Name = "btnAllVisible"
        Me.btnAllVisible.Size = New System.Drawing.Size(40, 40)
        Me.btnAllVisible.TabIndex = 5
        Me.btnAllVisible.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTipNewControl.SetToolTip(Me.btnAllVisible, "Make All Invisible Controls Visible")
        '
        'btnInVisible
        '
        Me.btnInVisible.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnInVisible.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInVisible.ForeColor = System.Drawing.Color.Green
        Me.ErrorProvider1.SetIconAlignment(Me.btnInVisible, System.Windows.Forms.ErrorIconAlignment.BottomRight)
        Me.btnInVisible.Image = CType(resources.GetObject("btnInVisible.Image"), System.Drawing.Image)
        Me.btnInVisible.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.btnInVisible.Location = New System.Drawing.Point(104, 24)
        Me.btnInVisible.Name = "btnInVisible"
        Me.btnInVisible.Size = New System.Drawing.Size(40, 40)
        Me.btnInVisible.TabIndex = 4
        Me.btnInVisible.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTipNewControl.SetToolTip(Me.btnInVisible, "Make Control Invisible")
        '
        'btnUnlockAll
        '
        Me.btnUnlockAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUnlockAll.ForeColor = System.Drawing.Color.Green
        Me.btnUnlockAll.Image = CType(resources.GetObject("btnUnlockAll.Image"), System.Drawing.Image)
        Me.btnUnlockAll.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnUnlockAll.Location = New System.Drawing.Point(56, 72)
        Me.btnUnlockAll.Name = "btnUnlockAll"
        Me.btnUnlockAll.Size = New System.Drawing.Size(40, 40)
        Me.btnUnlockAll.TabIndex = 3
        Me.btnUnlockAll.Text = "All"
        Me.btnUnlockAll.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTipNewControl.SetToolTip(Me.btnUnlockAll, "Unlock All Controls")
        '
        'btnLockAll
        '
        Me.btnLockAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLockAll.ForeColor = System.Drawing.Color.Green
        Me.btnLockAll.Image = CType(resources.GetObject("btnLockAll.Image"), System.Drawing.Image)
        Me.btnLockAll.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnLockAll.Location = New System.Drawing.Point(55, 24)
        Me.btnLockAll.Name = "btnLockAll"
        Me.btnLockAll.Size = New System.Drawing.Size(40, 40)
        Me.btnLockAll.TabIndex = 2
        Me.btnLockAll.Text = "All"
        Me.btnLockAll.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTipNewControl.SetToolTip(Me.btnLockAll, "Lock All Controls")
        '
        'btnLock
        '
        Me.btnLock.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLock.Image = CType(resources.GetObject("btnLock.Image"), System.Drawing.Image)
        Me.btnLock.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnLock.Location = New System.Drawing.Point(8, 24)
        Me.btnLock.Name = "btnLock"
        Me.btnLock.Size = New System.Drawing.Size(40, 40)
        Me.btnLock.TabIndex = 0
        Me.btnLock.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTipNewControl.SetToolTip(Me.btnLock, "Lock Control")
        '
        'btnClose
        '
        Me.btnClose.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnClose.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnClose.Location = New System.Drawing.Point(678, 520)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(56, 23)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTipNewControl.SetToolTip(Me.btnClose, "Close Application")
        '
        'btnAddNew
        '
        Me.btnAddNew.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnAddNew.BackColor = System.Drawing.SystemColors.Control
        Me.btnAddNew.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddNew.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnAddNew.Image = CType(resources.GetObject("btnAddNew.Image"), System.Drawing.Image)
        Me.btnAddNew.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnAddNew.Location = New System.Drawing.Point(32, 192)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.Size = New System.Drawing.Size(56, 24)
        Me.btnAddNew.TabIndex = 4
        Me.btnAddNew.Text = "&Add"
        Me.btnAddNew.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTipNewControl.SetToolTip(Me.btnAddNew, "Add Control to Dialog Box")
        '
        'txtCtrlPropHeight
        '
        Me.txtCtrlPropHeight.BackColor = System.Drawing.Color.White
        Me.txtCtrlPropHeight.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCtrlPropHeight.Location = New System.Drawing.Point(72, 152)
        Me.txtCtrlPropHeight.Name = "txtCtrlPropHeight"
        Me.txtCtrlPropHeight.Size = New System.Drawing.Size(32, 20)
        Me.txtCtrlPropHeight.TabIndex = 3
        Me.txtCtrlPropHeight.Text = "3"
        Me.ToolTipNewControl.SetToolTip(Me.txtCtrlPropHeight, "Enter Height for Control")
        '
        'txtCtrlPropWidth
        '
        Me.txtCtrlPropWidth.BackColor = System.Drawing.Color.White
        Me.txtCtrlPropWidth.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCtrlPropWidth.Location = New System.Drawing.Point(16, 152)
        Me.txtCtrlPropWidth.Name = "txtCtrlPropWidth"
        Me.txtCtrlPropWidth.Size = New System.Drawing.Size(32, 20)
        Me.txtCtrlPropWidth.TabIndex = 2
        Me.txtCtrlPropWidth.Text = "10"
        Me.ToolTipNewControl.SetToolTip(Me.txtCtrlPropWidth, "Enter Width of Control")
        '
        'txtCtrlPropText
        '
        Me.txtCtrlPropText.BackColor = System.Drawing.Color.White
        Me.txtCtrlPropText.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCtrlPropText.Location = New System.Drawing.Point(8, 66)
        Me.txtCtrlPropText.Name = "txtCtrlPropText"
        Me.txtCtrlPropText.Size = New System.Drawing.Size(128, 20)
        Me.txtCtrlPropText.TabIndex = 1
        Me.txtCtrlPropText.Text = ""
        Me.ToolTipNewControl.SetToolTip(Me.txtCtrlPropText, "Add Name(s) for Control")
        '
        'cboCtrlPropName
        '
        Me.cboCtrlPropName.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cboCtrlPropName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCtrlPropName.Location = New System.Drawing.Point(8, 24)
        Me.cboCtrlPropName.MaxDropDownItems = 11
        Me.cboCtrlPropName.Name = "cboCtrlPropName"
        Me.cboCtrlPropName.Size = New System.Drawing.Size(72, 22)
        Me.cboCtrlPropName.TabIndex = 0
        Me.ToolTipNewControl.SetToolTip(Me.cboCtrlPropName, "Control Selection")
        '
        'btnEditHeightBigger
        '
        Me.btnEditHeightBigger.Image = CType(resources.GetObject("btnEditHeightBigger.Image"), System.Drawing.Image)
        Me.btnEditHeightBigger.Location = New System.Drawing.Point(96, 176)
        Me.btnEditHeightBigger.Name = "btnEditHeightBigger"
        Me.btnEditHeightBigger.Size = New System.Drawing.Size(18, 18)
        Me.btnEditHeightBigger.TabIndex = 41
        Me.ToolTipNewControl.SetToolTip(Me.btnEditHeightBigger, "Increase Control height (Hold down button to increase speed)")
        '
        'btnEditHeightSmall
        '
        Me.btnEditHeightSmall.Image = CType(resources.GetObject("btnEditHeightSmall.Image"), System.Drawing.Image)
        Me.btnEditHeightSmall.Location = New System.Drawing.Point(80, 176)
        Me.btnEditHeightSmall.Name = "btnEditHeightSmall"
        Me.btnEditHeightSmall.Size = New System.Drawing.Size(18, 18)
        Me.btnEditHeightSmall.TabIndex = 40
        Me.ToolTipNewControl.SetToolTip(Me.btnEditHeightSmall, "Decrease Control height (Hold down button to increase speed)")
        '
        'btnEditWidthBigger
        '
        Me.btnEditWidthBigger.Image = CType(resources.GetObject("btnEditWidthBigger.Image"), System.Drawing.Image)
        Me.btnEditWidthBigger.Location = New System.Drawing.Point(32, 176)
        Me.btnEditWidthBigger.Name = "btnEditWidthBigger"
        Me.btnEditWidthBigger.Size = New System.Drawing.Size(18, 18)
        Me.btnEditWidthBigger.TabIndex = 39
        Me.ToolTipNewControl.SetToolTip(Me.btnEditWidthBigger, "Increase Control width (Hold down button to increase speed)")
        '
        'btnEditWidthSmall
        '
        Me.btnEditWidthSmall.Image = CType(resources.GetObject("btnEditWidthSmall.Image"), System.Drawing.Image)
        Me.btnEditWidthSmall.Location = New System.Drawing.Point(16, 176)
        Me.btnEditWidthSmall.Name = "btnEditWidthSmall"
        Me.btnEditWidthSmall.Size = New System.Drawing.Size(18, 18)
        Me.btnEditWidthSmall.TabIndex = 38
        Me.ToolTipNewControl.SetToolTip(Me.btnEditWidthSmall, "Decrease Control width (Hold down button to increase speed)")
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnEdit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.Image = CType(resources.GetObject("btnEdit.Image"), System.Drawing.Image)
        Me.btnEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEdit.Location = New System.Drawing.Point(16, 200)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(55, 23)
        Me.btnEdit.TabIndex = 37
        Me.btnEdit.Text = "Edit"
        Me.btnEdit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTipNewControl.SetToolTip(Me.btnEdit, "Update Control")
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnDelete.BackColor = System.Drawing.SystemColors.Control
        Me.btnDelete.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDelete.Location = New System.Drawing.Point(80, 200)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(56, 23)
        Me.btnDelete.TabIndex = 36
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTipNewControl.SetToolTip(Me.btnDelete, "Delete active Control")
        '
        'txtEditHeight
        '
        Me.txtEditHeight.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEditHeight.Location = New System.Drawing.Point(80, 152)
        Me.txtEditHeight.Name = "txtEditHeight"
        Me.txtEditHeight.Size = New System.Drawing.Size(32, 20)
        Me.txtEditHeight.TabIndex = 35
        Me.txtEditHeight.Text = "3"
        Me.ToolTipNewControl.SetToolTip(Me.txtEditHeight, "Enter new Control height (press Edit Button to update)")
        '
        'txtEditWidth
        '
        Me.txtEditWidth.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEditWidth.Location = New System.Drawing.Point(16, 152)
        Me.txtEditWidth.Name = "txtEditWidth"
        Me.txtEditWidth.Size = New System.Drawing.Size(32, 20)
        Me.txtEditWidth.TabIndex = 34
        Me.txtEditWidth.Text = "10"
        Me.ToolTipNewControl.SetToolTip(Me.txtEditWidth, "Enter new Control width (press Edit Button to update)")
        '
        'txtEditText
        '
        Me.txtEditText.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEditText.Location = New System.Drawing.Point(8, 56)
        Me.txtEditText.Name = "txtEditText"
        Me.txtEditText.Size = New System.Drawing.Size(128, 20)
        Me.txtEditText.TabIndex = 31
        Me.txtEditText.Text = ""
        Me.ToolTipNewControl.SetToolTip(Me.txtEditText, "Enter new Data or edit current Data")
        '
        'btnSaveLayout
        '
        Me.btnSaveLayout.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnSaveLayout.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveLayout.Image = CType(resources.GetObject("btnSaveLayout.Image"), System.Drawing.Image)
        Me.btnSaveLayout.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnSaveLayout.Location = New System.Drawing.Point(600, 495)
        Me.btnSaveLayout.Name = "btnSaveLayout"
        Me.btnSaveLayout.Size = New System.Drawing.Size(72, 23)
        Me.btnSaveLayout.TabIndex = 5
        Me.btnSaveLayout.Text = "&SaveLAY"
        Me.btnSaveLayout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTipNewControl.SetToolTip(Me.btnSaveLayout, "Save current Dialog Box Layout")
        '
        'btnOpen
        '
        Me.btnOpen.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnOpen.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpen.Image = CType(resources.GetObject("btnOpen.Image"), System.Drawing.Image)
        Me.btnOpen.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnOpen.Location = New System.Drawing.Point(678, 495)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(56, 23)
        Me.btnOpen.TabIndex = 6
        Me.btnOpen.Text = "&Open"
        Me.btnOpen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTipNewControl.SetToolTip(Me.btnOpen, "Open existing Dialog Box Layout")
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'tbControl
        '
        Me.tbControl.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.tbControl.Controls.Add(Me.TabPage1)
        Me.tbControl.Controls.Add(Me.TabPage2)
        Me.tbControl.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbControl.Location = New System.Drawing.Point(582, 0)
        Me.tbControl.Name = "tbControl"
        Me.tbControl.SelectedIndex = 0
        Me.tbControl.Size = New System.Drawing.Size(155, 256)
        Me.tbControl.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnAddNew)
        Me.TabPage1.Controls.Add(Me.txtCtrlPropHeight)
        Me.TabPage1.Controls.Add(Me.txtCtrlPropWidth)
        Me.TabPage1.Controls.Add(Me.txtCtrlPropText)
        Me.TabPage1.Controls.Add(Me.cboCtrlPropName)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(147, 228)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "New Control"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 12)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Select Control:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(72, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Height"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(16, 136)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Width:"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(8, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 12)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Control Text:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.lblCtrlName)
        Me.TabPage2.Controls.Add(Me.btnEditHeightBigger)
        Me.TabPage2.Controls.Add(Me.btnEditHeightSmall)
        Me.TabPage2.Controls.Add(Me.btnEditWidthBigger)
        Me.TabPage2.Controls.Add(Me.btnEditWidthSmall)
        Me.TabPage2.Controls.Add(Me.btnEdit)
        Me.TabPage2.Controls.Add(Me.btnDelete)
        Me.TabPage2.Controls.Add(Me.txtEditHeight)
        Me.TabPage2.Controls.Add(Me.txtEditWidth)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.txtEditText)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(147, 228)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Active Control"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(8, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 16)
        Me.Label8.TabIndex = 43
        Me.Label8.Text = "Control Name:"
        '
        'lblCtrlName
        '
        Me.lblCtrlName.AutoSize = True
        Me.lblCtrlName.BackColor = System.Drawing.SystemColors.Control
        Me.lblCtrlName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCtrlName.ForeColor = System.Drawing.Color.Red
        Me.lblCtrlName.Location = New System.Drawing.Point(88, 8)
        Me.lblCtrlName.Name = "lblCtrlName"
        Me.lblCtrlName.Size = New System.Drawing.Size(0, 16)
        Me.lblCtrlName.TabIndex = 42
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(80, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Height"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(16, 136)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 16)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "Width:"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(8, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 12)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "Control Text:"
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(742, 553)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.btnSaveLayout)
        Me.Controls.Add(Me.tbControl)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SELVAVO Dialog Box Creator 2"
        Me.Panel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.tbControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
