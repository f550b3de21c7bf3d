<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.IL = New System.Windows.Forms.ImageList(Me.components)
        Me.SB = New System.Windows.Forms.StatusStrip()
        Me.SB_STATUS = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SB_BAR = New System.Windows.Forms.ToolStripProgressBar()
        Me.TS = New System.Windows.Forms.ToolStrip()
        Me.tsCheckAll = New System.Windows.Forms.ToolStripButton()
        Me.tsSep0 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsCheckPage = New System.Windows.Forms.ToolStripButton()
        Me.tsConfirm = New System.Windows.Forms.ToolStripButton()
        Me.tsVisit = New System.Windows.Forms.ToolStripButton()
        Me.tsSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsUp = New System.Windows.Forms.ToolStripButton()
        Me.tsDown = New System.Windows.Forms.ToolStripButton()
        Me.tsSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsExit = New System.Windows.Forms.ToolStripButton()
        Me.lvVer = New System.Windows.Forms.ListView()
        Me.colDesc = DirectCast(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colOld = DirectCast(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colNew = DirectCast(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CMS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmuCheckPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmuConfirm = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmuVisit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmuCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHome = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFacebook = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSep8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mMAIN = New System.Windows.Forms.MenuStrip()
        Me.mEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCheckAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCheckPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuConfirm = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVisit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.SB.SuspendLayout()
        Me.TS.SuspendLayout()
        Me.CMS.SuspendLayout()
        Me.mMAIN.SuspendLayout()
        Me.SuspendLayout()
        '
        'IL
        '
        Me.IL.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.IL.ImageSize = New System.Drawing.Size(16, 16)
        Me.IL.TransparentColor = System.Drawing.Color.Transparent
        '
        'SB
        '
        Me.SB.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.SB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SB_STATUS, Me.SB_BAR})
        Me.SB.Location = New System.Drawing.Point(0, 385)
        Me.SB.Name = "SB"
        Me.SB.Size = New System.Drawing.Size(513, 22)
        Me.SB.TabIndex = 16
        '
        'SB_STATUS
        '
        Me.SB_STATUS.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SB_STATUS.Name = "SB_STATUS"
        Me.SB_STATUS.Size = New System.Drawing.Size(346, 17)
        Me.SB_STATUS.Spring = True
        Me.SB_STATUS.Text = "Ready"
        Me.SB_STATUS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SB_BAR
        '
        Me.SB_BAR.Name = "SB_BAR"
        Me.SB_BAR.Size = New System.Drawing.Size(150, 16)
        Me.SB_BAR.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'TS
        '
        Me.TS.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TS.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.TS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsCheckAll, Me.tsSep0, Me.tsCheckPage, Me.tsConfirm, Me.tsVisit, Me.tsSep1, Me.tsEdit, Me.tsAdd, Me.tsDelete, Me.tsUp, Me.tsDown, Me.tsSep2, Me.tsExit})
        Me.TS.Location = New System.Drawing.Point(0, 24)
        Me.TS.Name = "TS"
        Me.TS.Padding = New System.Windows.Forms.Padding(0)
        Me.TS.Size = New System.Drawing.Size(513, 25)
        Me.TS.TabIndex = 17
        '
        'tsCheckAll
        '
        Me.tsCheckAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsCheckAll.Image = My.Resources.Resources.RunAll
        Me.tsCheckAll.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsCheckAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCheckAll.Margin = New System.Windows.Forms.Padding(12, 1, 0, 2)
        Me.tsCheckAll.Name = "tsCheckAll"
        Me.tsCheckAll.Size = New System.Drawing.Size(23, 22)
        Me.tsCheckAll.ToolTipText = "Check All"
        '
        'tsSep0
        '
        Me.tsSep0.Margin = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.tsSep0.Name = "tsSep0"
        Me.tsSep0.Size = New System.Drawing.Size(6, 25)
        '
        'tsCheckPage
        '
        Me.tsCheckPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsCheckPage.Image = My.Resources.Resources.Run
        Me.tsCheckPage.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsCheckPage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCheckPage.Name = "tsCheckPage"
        Me.tsCheckPage.Size = New System.Drawing.Size(23, 22)
        Me.tsCheckPage.ToolTipText = "Check Selected"
        '
        'tsConfirm
        '
        Me.tsConfirm.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsConfirm.Image = My.Resources.Resources.Ok
        Me.tsConfirm.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsConfirm.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsConfirm.Name = "tsConfirm"
        Me.tsConfirm.Size = New System.Drawing.Size(23, 22)
        Me.tsConfirm.ToolTipText = "Confirm New Version"
        '
        'tsVisit
        '
        Me.tsVisit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsVisit.Image = My.Resources.Resources.Www
        Me.tsVisit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsVisit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsVisit.Name = "tsVisit"
        Me.tsVisit.Size = New System.Drawing.Size(23, 22)
        Me.tsVisit.ToolTipText = "Visit Page"
        '
        'tsSep1
        '
        Me.tsSep1.Margin = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.tsSep1.Name = "tsSep1"
        Me.tsSep1.Size = New System.Drawing.Size(6, 25)
        '
        'tsEdit
        '
        Me.tsEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsEdit.Image = My.Resources.Resources.Edit
        Me.tsEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsEdit.Name = "tsEdit"
        Me.tsEdit.Size = New System.Drawing.Size(23, 22)
        Me.tsEdit.ToolTipText = "Edit"
        '
        'tsAdd
        '
        Me.tsAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsAdd.Image = My.Resources.Resources.Add
        Me.tsAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsAdd.Name = "tsAdd"
        Me.tsAdd.Size = New System.Drawing.Size(23, 22)
        Me.tsAdd.ToolTipText = "Add"
        '
        'tsDelete
        '
        Me.tsDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsDelete.Image = My.Resources.Resources.Delete
        Me.tsDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsDelete.Name = "tsDelete"
        Me.tsDelete.Size = New System.Drawing.Size(23, 22)
        Me.tsDelete.ToolTipText = "Delete"
        '
        'tsUp
        '
        Me.tsUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsUp.Image = My.Resources.Resources.MoveUp
        Me.tsUp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsUp.Name = "tsUp"
        Me.tsUp.Size = New System.Drawing.Size(23, 22)
        Me.tsUp.ToolTipText = "Move Up"
        '
        'tsDown
        '
        Me.tsDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsDown.Image = My.Resources.Resources.MoveDown
        Me.tsDown.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsDown.Name = "tsDown"
        Me.tsDown.Size = New System.Drawing.Size(23, 22)
        Me.tsDown.ToolTipText = "Move Down"
        '
        'tsSep2
        '
        Me.tsSep2.Margin = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.tsSep2.Name = "tsSep2"
        Me.tsSep2.Size = New System.Drawing.Size(6, 25)
        '
        'tsExit
        '
        Me.tsExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsExit.Image = My.Resources.Resources.Exit_
        Me.tsExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsExit.Name = "tsExit"
        Me.tsExit.Size = New System.Drawing.Size(23, 22)
        Me.tsExit.ToolTipText = "Exit"
        '
        'lvVer
        '
        Me.lvVer.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colDesc, Me.colOld, Me.colNew})
        Me.lvVer.ContextMenuStrip = Me.CMS
        Me.lvVer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvVer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lvVer.FullRowSelect = True
        Me.lvVer.HideSelection = False
        Me.lvVer.Location = New System.Drawing.Point(0, 49)
        Me.lvVer.MultiSelect = False
        Me.lvVer.Name = "lvVer"
        Me.lvVer.ShowItemToolTips = True
        Me.lvVer.Size = New System.Drawing.Size(513, 336)
        Me.lvVer.SmallImageList = Me.IL
        Me.lvVer.TabIndex = 18
        Me.lvVer.UseCompatibleStateImageBehavior = False
        Me.lvVer.View = System.Windows.Forms.View.Details
        '
        'colDesc
        '
        Me.colDesc.Text = "Description"
        Me.colDesc.Width = 183
        '
        'colOld
        '
        Me.colOld.Text = "Old"
        Me.colOld.Width = 90
        '
        'colNew
        '
        Me.colNew.Text = "New"
        Me.colNew.Width = 103
        '
        'CMS
        '
        Me.CMS.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CMS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmuCheckPage, Me.cmuConfirm, Me.cmuVisit, Me.cmuCopy, Me.cmuEdit, Me.cmuDelete})
        Me.CMS.Name = "CMS"
        Me.CMS.Size = New System.Drawing.Size(191, 160)
        '
        'cmuCheckPage
        '
        Me.cmuCheckPage.Image = My.Resources.Resources.Run
        Me.cmuCheckPage.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmuCheckPage.Name = "cmuCheckPage"
        Me.cmuCheckPage.Size = New System.Drawing.Size(190, 26)
        Me.cmuCheckPage.Text = "Check Selected"
        '
        'cmuConfirm
        '
        Me.cmuConfirm.Image = My.Resources.Resources.Ok
        Me.cmuConfirm.Name = "cmuConfirm"
        Me.cmuConfirm.Size = New System.Drawing.Size(190, 26)
        Me.cmuConfirm.Text = "Confirm New Version"
        '
        'cmuVisit
        '
        Me.cmuVisit.Image = My.Resources.Resources.Www
        Me.cmuVisit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmuVisit.Name = "cmuVisit"
        Me.cmuVisit.Size = New System.Drawing.Size(190, 26)
        Me.cmuVisit.Text = "Visit Page"
        '
        'cmuCopy
        '
        Me.cmuCopy.Image = My.Resources.Resources.Copy
        Me.cmuCopy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmuCopy.Name = "cmuCopy"
        Me.cmuCopy.Size = New System.Drawing.Size(190, 26)
        Me.cmuCopy.Text = "Copy URL"
        '
        'cmuEdit
        '
        Me.cmuEdit.Image = My.Resources.Resources.Edit
        Me.cmuEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmuEdit.Name = "cmuEdit"
        Me.cmuEdit.Size = New System.Drawing.Size(190, 26)
        Me.cmuEdit.Text = "Edit"
        '
        'cmuDelete
        '
        Me.cmuDelete.Image = My.Resources.Resources.Delete
        Me.cmuDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmuDelete.Name = "cmuDelete"
        Me.cmuDelete.Size = New System.Drawing.Size(190, 26)
        Me.cmuDelete.Text = "Delete"
        '
        'mFile
        '
        Me.mFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpen, Me.mnuSave, Me.mnuExit})
        Me.mFile.Name = "mFile"
        Me.mFile.Size = New System.Drawing.Size(37, 20)
        Me.mFile.Text = "&File"
        '
        'mnuOpen
        '
        Me.mnuOpen.Image = My.Resources.Resources.FolderOpen
        Me.mnuOpen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuOpen.Size = New System.Drawing.Size(180, 22)
        Me.mnuOpen.Text = "&Open"
        '
        'mnuSave
        '
        Me.mnuSave.Image = My.Resources.Resources.Save
        Me.mnuSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuSave.Size = New System.Drawing.Size(180, 22)
        Me.mnuSave.Text = "&Save As"
        '
        'mnuExit
        '
        Me.mnuExit.Image = My.Resources.Resources.Exit_
        Me.mnuExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.mnuExit.Size = New System.Drawing.Size(180, 22)
        Me.mnuExit.Text = "E&xit"
        '
        'mnuHelp
        '
        Me.mnuHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHome, Me.mnuFacebook, Me.mSep8, Me.mnuEmail, Me.mnuAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHome
        '
        Me.mnuHome.Image = My.Resources.Resources.HomePage
        Me.mnuHome.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuHome.Name = "mnuHome"
        Me.mnuHome.Size = New System.Drawing.Size(168, 22)
        Me.mnuHome.Text = "Home Page"
        '
        'mnuFacebook
        '
        Me.mnuFacebook.Image = My.Resources.Resources.FaceBook
        Me.mnuFacebook.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuFacebook.Name = "mnuFacebook"
        Me.mnuFacebook.Size = New System.Drawing.Size(168, 22)
        Me.mnuFacebook.Text = "Facebook Page"
        '
        'mSep8
        '
        Me.mSep8.Name = "mSep8"
        Me.mSep8.Size = New System.Drawing.Size(165, 6)
        '
        'mnuEmail
        '
        Me.mnuEmail.Image = My.Resources.Resources.Mail
        Me.mnuEmail.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuEmail.Name = "mnuEmail"
        Me.mnuEmail.Size = New System.Drawing.Size(168, 22)
        Me.mnuEmail.Text = "Send Me an Email"
        '
        'mnuAbout
        '
        Me.mnuAbout.Image = My.Resources.Resources.About
        Me.mnuAbout.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(168, 22)
        Me.mnuAbout.Text = "About"
        '
        'mSettings
        '
        Me.mSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptions})
        Me.mSettings.Name = "mSettings"
        Me.mSettings.Size = New System.Drawing.Size(61, 20)
        Me.mSettings.Text = "&Settings"
        '
        'mnuOptions
        '
        Me.mnuOptions.Image = My.Resources.Resources.Options
        Me.mnuOptions.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(180, 22)
        Me.mnuOptions.Text = "&Options"
        '
        'mMAIN
        '
        Me.mMAIN.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.mMAIN.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mFile, Me.mnuHelp, Me.mEdit, Me.mSettings})
        Me.mMAIN.Location = New System.Drawing.Point(0, 0)
        Me.mMAIN.Name = "mMAIN"
        Me.mMAIN.Size = New System.Drawing.Size(513, 24)
        Me.mMAIN.TabIndex = 7
        '
        'mEdit
        '
        Me.mEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCheckAll, Me.mnuSep1, Me.mnuCheckPage, Me.mnuConfirm, Me.mnuVisit, Me.mnuCopy, Me.mnuSep4, Me.mnuAdd, Me.mnuEdit, Me.mnuDelete, Me.mnuSep3, Me.mnuUp, Me.mnuDown})
        Me.mEdit.Name = "mEdit"
        Me.mEdit.Size = New System.Drawing.Size(39, 20)
        Me.mEdit.Text = "&Edit"
        '
        'mnuCheckAll
        '
        Me.mnuCheckAll.Image = My.Resources.Resources.RunAll
        Me.mnuCheckAll.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuCheckAll.Name = "mnuCheckAll"
        Me.mnuCheckAll.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.mnuCheckAll.Size = New System.Drawing.Size(209, 26)
        Me.mnuCheckAll.Text = "&Check All"
        '
        'mnuSep1
        '
        Me.mnuSep1.Name = "mnuSep1"
        Me.mnuSep1.Size = New System.Drawing.Size(206, 6)
        '
        'mnuCheckPage
        '
        Me.mnuCheckPage.Image = My.Resources.Resources.Run
        Me.mnuCheckPage.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuCheckPage.Name = "mnuCheckPage"
        Me.mnuCheckPage.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.mnuCheckPage.Size = New System.Drawing.Size(209, 26)
        Me.mnuCheckPage.Text = "Check Selected"
        '
        'mnuConfirm
        '
        Me.mnuConfirm.Image = My.Resources.Resources.Ok
        Me.mnuConfirm.Name = "mnuConfirm"
        Me.mnuConfirm.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuConfirm.Size = New System.Drawing.Size(209, 26)
        Me.mnuConfirm.Text = "Confirm New Version"
        '
        'mnuVisit
        '
        Me.mnuVisit.Image = My.Resources.Resources.Www
        Me.mnuVisit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuVisit.Name = "mnuVisit"
        Me.mnuVisit.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnuVisit.Size = New System.Drawing.Size(209, 26)
        Me.mnuVisit.Text = "Visit Page"
        '
        'mnuCopy
        '
        Me.mnuCopy.Image = My.Resources.Resources.Copy
        Me.mnuCopy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuCopy.Name = "mnuCopy"
        Me.mnuCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuCopy.Size = New System.Drawing.Size(209, 26)
        Me.mnuCopy.Text = "Copy URL"
        '
        'mnuSep4
        '
        Me.mnuSep4.Name = "mnuSep4"
        Me.mnuSep4.Size = New System.Drawing.Size(206, 6)
        '
        'mnuAdd
        '
        Me.mnuAdd.Image = My.Resources.Resources.Add
        Me.mnuAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuAdd.Name = "mnuAdd"
        Me.mnuAdd.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Insert), System.Windows.Forms.Keys)
        Me.mnuAdd.Size = New System.Drawing.Size(209, 26)
        Me.mnuAdd.Text = "Add"
        '
        'mnuEdit
        '
        Me.mnuEdit.Image = My.Resources.Resources.Edit
        Me.mnuEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.mnuEdit.Size = New System.Drawing.Size(209, 26)
        Me.mnuEdit.Text = "Edit"
        '
        'mnuDelete
        '
        Me.mnuDelete.Image = My.Resources.Resources.Delete
        Me.mnuDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.mnuDelete.Size = New System.Drawing.Size(209, 26)
        Me.mnuDelete.Text = "Delete"
        '
        'mnuSep3
        '
        Me.mnuSep3.Name = "mnuSep3"
        Me.mnuSep3.Size = New System.Drawing.Size(206, 6)
        '
        'mnuUp
        '
        Me.mnuUp.Image = My.Resources.Resources.MoveUp
        Me.mnuUp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuUp.Name = "mnuUp"
        Me.mnuUp.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
        Me.mnuUp.Size = New System.Drawing.Size(209, 26)
        Me.mnuUp.Text = "Move Up"
        '
        'mnuDown
        '
        Me.mnuDown.Image = My.Resources.Resources.MoveDown
        Me.mnuDown.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuDown.Name = "mnuDown"
        Me.mnuDown.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
        Me.mnuDown.Size = New System.Drawing.Size(209, 26)
        Me.mnuDown.Text = "Move Down"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(513, 407)
        Me.Controls.Add(Me.lvVer)
        Me.Controls.Add(Me.TS)
        Me.Controls.Add(Me.SB)
        Me.Controls.Add(Me.mMAIN)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mMAIN
        Me.MinimumSize = New System.Drawing.Size(398, 294)
        Me.Name = "frmMain"
        Me.Text = "###"
        Me.SB.ResumeLayout(False)
        Me.SB.PerformLayout()
        Me.TS.ResumeLayout(False)
        Me.TS.PerformLayout()
        Me.CMS.ResumeLayout(False)
        Me.mMAIN.ResumeLayout(False)
        Me.mMAIN.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents SB As StatusStrip
    Private WithEvents SB_STATUS As ToolStripStatusLabel
    Private WithEvents TS As ToolStrip
    Private WithEvents lvVer As ListView
    Private WithEvents colDesc As ColumnHeader
    Private WithEvents colOld As ColumnHeader
    Private WithEvents colNew As ColumnHeader
    Private WithEvents tsSep1 As ToolStripSeparator
    Private WithEvents tsAdd As ToolStripButton
    Private WithEvents tsDelete As ToolStripButton
    Private WithEvents tsEdit As ToolStripButton
    Private WithEvents tsUp As ToolStripButton
    Private WithEvents tsDown As ToolStripButton
    Private WithEvents tsSep2 As ToolStripSeparator
    Private WithEvents tsVisit As ToolStripButton
    Private WithEvents tsCheckAll As ToolStripButton
    Private WithEvents tsExit As ToolStripButton
    Private WithEvents mnuExit As ToolStripMenuItem
    Private WithEvents mnuHelp As ToolStripMenuItem
    Private WithEvents mnuHome As ToolStripMenuItem
    Private WithEvents mnuFacebook As ToolStripMenuItem
    Private WithEvents mSep8 As ToolStripSeparator
    Private WithEvents mnuEmail As ToolStripMenuItem
    Private WithEvents mnuAbout As ToolStripMenuItem
    Private WithEvents mSettings As ToolStripMenuItem
    Private WithEvents mnuOptions As ToolStripMenuItem
    Friend WithEvents mMAIN As MenuStrip
    Friend WithEvents SB_BAR As ToolStripProgressBar
    Private WithEvents mEdit As ToolStripMenuItem
    Private WithEvents mnuAdd As ToolStripMenuItem
    Private WithEvents mnuDelete As ToolStripMenuItem
    Private WithEvents mnuEdit As ToolStripMenuItem
    Private WithEvents mnuVisit As ToolStripMenuItem
    Private WithEvents mnuUp As ToolStripMenuItem
    Private WithEvents mnuDown As ToolStripMenuItem
    Private WithEvents mFile As ToolStripMenuItem
    Private WithEvents tsCheckPage As ToolStripButton
    Private WithEvents IL As ImageList
    Private WithEvents cmuCopy As ToolStripMenuItem
    Private WithEvents cmuCheckPage As ToolStripMenuItem
    Private WithEvents cmuEdit As ToolStripMenuItem
    Private WithEvents cmuVisit As ToolStripMenuItem
    Private WithEvents cmuDelete As ToolStripMenuItem
    Private WithEvents mnuCopy As ToolStripMenuItem
    Private WithEvents mnuSep3 As ToolStripSeparator
    Private WithEvents mnuCheckPage As ToolStripMenuItem
    Private WithEvents mnuCheckAll As ToolStripMenuItem
    Private WithEvents mnuSep1 As ToolStripSeparator
    Private WithEvents cmuConfirm As ToolStripMenuItem
    Private WithEvents CMS As ContextMenuStrip
    Private WithEvents tsSep0 As ToolStripSeparator
    Private WithEvents mnuSep4 As ToolStripSeparator
    Private WithEvents mnuConfirm As ToolStripMenuItem
    Private WithEvents tsConfirm As ToolStripButton
    Private WithEvents mnuOpen As ToolStripMenuItem
    Private WithEvents mnuSave As ToolStripMenuItem
End Class
