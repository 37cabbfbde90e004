Partial Class frmMain
    Inherits System.Windows.Forms.Form


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.tmrProgress = New System.Windows.Forms.Timer(Me._components)
        Me.imgOperations = New System.Windows.Forms.ImageList(Me._components)
        Me.pnlCurrentUserPermissions = New System.Windows.Forms.Panel()
        Me.btnRegisterNotification = New DevExpress.XtraEditors.SimpleButton()
        Me.lblCurrentUserPermissions = New System.Windows.Forms.Label()
        Me.btnCurrentUserEdit = New DevExpress.XtraEditors.SimpleButton()
        Me.pnlElapsedTimeOuter = New System.Windows.Forms.Panel()
        Me.pnlElapsedTimeMiddle = New System.Windows.Forms.Panel()
        Me.pnlElapsedTimeInner = New System.Windows.Forms.Panel()
        Me.lblElapsedTime = New System.Windows.Forms.Label()
        Me.tmrSync = New System.Windows.Forms.Timer(Me._components)
        Me.tmrPoll = New System.Windows.Forms.Timer(Me._components)
        Me.tlgrfMain = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.pnlContainer = New System.Windows.Forms.Panel()
        Me.tlgrfScreenContainer = New System.Windows.Forms.TableLayoutPanel()
        Me.tmrClock = New System.Windows.Forms.Timer(Me._components)
        Me.tmrHeartbeat = New System.Windows.Forms.Timer(Me._components)
        Me.bwCurrentStateSetEndorsement = New System.ComponentModel.BackgroundWorker()
        Me.tlgrfCell = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlControls = New System.Windows.Forms.Panel()
        Me.btnPrinterOpenDialog = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSkipChangePrinter = New DevExpress.XtraEditors.SimpleButton()
        Me.pnlLabelSpecificationOuter = New System.Windows.Forms.Panel()
        Me.pnlLabelSpecificationMiddle = New System.Windows.Forms.Panel()
        Me.pnlLabelSpecificationInner = New System.Windows.Forms.Panel()
        Me.pbLabelSpecification = New System.Windows.Forms.PictureBox()
        Me.lblLabelSpecification = New System.Windows.Forms.Label()
        Me.lblTransactionID = New System.Windows.Forms.Label()
        Me.pnlTransactionIDOuter = New System.Windows.Forms.Panel()
        Me.pnlTransactionIDMiddle = New System.Windows.Forms.Panel()
        Me.pnlTransactionIDInner = New System.Windows.Forms.Panel()
        Me.pbTransactionID = New System.Windows.Forms.PictureBox()
        Me.txtTransactionID = New DevExpress.XtraEditors.TextEdit()
        Me.pnlUnitOfMeasureOuter = New System.Windows.Forms.Panel()
        Me.pnlUnitOfMeasureMiddle = New System.Windows.Forms.Panel()
        Me.pnlUnitOfMeasureInner = New System.Windows.Forms.Panel()
        Me.pbUnitOfMeasure = New System.Windows.Forms.PictureBox()
        Me.pnlPackUnitOfMeasure = New System.Windows.Forms.Panel()
        Me.lblUnitOfMeasure = New System.Windows.Forms.Label()
        Me.pnlResultDisplayOuter = New System.Windows.Forms.Panel()
        Me.pnlResultDisplayMiddle = New System.Windows.Forms.Panel()
        Me.pnlResultDisplayInner = New System.Windows.Forms.Panel()
        Me.tabResult = New System.Windows.Forms.TabControl()
        Me.tabResultTextual = New System.Windows.Forms.TabPage()
        Me.txtResultTextual = New DevExpress.XtraEditors.MemoEdit()
        Me.tabResultGraphical = New System.Windows.Forms.TabPage()
        Me.pbResult = New System.Windows.Forms.PictureBox()
        Me.lblResult = New System.Windows.Forms.Label()
        Me.pnlQuantitySpecificationOuter = New System.Windows.Forms.Panel()
        Me.pnlQuantitySpecificationMiddle = New System.Windows.Forms.Panel()
        Me.pnlQuantitySpecificationInner = New System.Windows.Forms.Panel()
        Me.pnlQuantitySpecificationHelper = New System.Windows.Forms.Panel()
        Me.tlgrfQuantitySpecification = New System.Windows.Forms.TableLayoutPanel()
        Me.ltbxQuantity = New GalaxyTrack.AIM.LabelPrinter.NtxLabeledTextBox()
        Me.lbxPart = New DevExpress.XtraEditors.ListBoxControl()
        Me.pnlEmployeeSelectorOuter = New System.Windows.Forms.Panel()
        Me.pnlEmployeeSelectorMiddle = New System.Windows.Forms.Panel()
        Me.pnlEmployeeSelectorInner = New System.Windows.Forms.Panel()
        Me.pnlEmployeeSelectorHelper = New System.Windows.Forms.Panel()
        Me.tlgrfEmployeeSelector = New System.Windows.Forms.TableLayoutPanel()
        Me.ltbxEPCISEmployeeID = New GalaxyTrack.AIM.LabelPrinter.NtxLabeledTextBox()
        Me.btnPrinterCloseDialog = New DevExpress.XtraEditors.SimpleButton()
        Me.pbProcessSpecification = New System.Windows.Forms.PictureBox()
        Me.ttMain = New System.Windows.Forms.ToolTip(Me._components)
        Me.picProgress = New System.Windows.Forms.PictureBox()
        Me.btnCurrentUserCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.pnlCurrentUserDetails = New System.Windows.Forms.Panel()
        Me.lblCurrentUserDetails = New System.Windows.Forms.Label()
        Me.pnlProgress = New System.Windows.Forms.Panel()
        Me.btnCurrentUserLogout = New DevExpress.XtraEditors.SimpleButton()
        Me.pnlElapsedTime = New System.Windows.Forms.Panel()
        Me.pnlCurrentUserEditor = New System.Windows.Forms.Panel()
        Me.tlgrfCurrentUserEditor = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlCurrentUserFlags = New System.Windows.Forms.Panel()
        Me.pnlCurrentUserLDAPInfo = New System.Windows.Forms.Panel()
        Me.pnlLoginOuter = New System.Windows.Forms.Panel()
        Me.pnlLoginMiddle = New System.Windows.Forms.Panel()
        Me.pnlLoginInner = New System.Windows.Forms.Panel()
        Me.pnlLoginHelper = New System.Windows.Forms.Panel()
        Me.tlgrfLogin = New System.Windows.Forms.TableLayoutPanel()
        Me.ltbxLogin = New GalaxyTrack.AIM.LabelPrinter.NtxLabeledTextBox()
        Me.mnuTop = New System.Windows.Forms.MenuStrip()
        Me.mnuTopTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTopToolsCurrentUserInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTopToolsCurrentUserLogin = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTopToolsCurrentUserLogout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTopToolsCurrentUserSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTopHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTopHelpOnline = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTopHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.msiMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.ilIcons = New System.Windows.Forms.ImageList(Me._components)
        Me.ppLoading = New DevExpress.XtraWaitForm.ProgressPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPartNumber = New System.Windows.Forms.TextBox()
        Me.lblPrintItemDescription = New System.Windows.Forms.Label()
        Me.lblPartDescription = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtQty = New System.Windows.Forms.TextBox()
        Me.btnPrintStart = New DevExpress.XtraEditors.SimpleButton()
        Me.pnlPrintStatus = New System.Windows.Forms.Panel()
        Me.lblPrintingLabels = New System.Windows.Forms.Label()
        Me.ProgressBarControl1 = New DevExpress.XtraEditors.ProgressBarControl()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblLastTagPrinted = New System.Windows.Forms.Label()
        Me.btnPrintPause = New DevExpress.XtraEditors.SimpleButton()
        Me.btnPrintCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.pnlPrintStatusNotification = New System.Windows.Forms.Panel()
        Me.lblIcon = New System.Windows.Forms.Label()
        Me.lblPrintStatus = New System.Windows.Forms.Label()
        Me.btnPrintStatusOK = New DevExpress.XtraEditors.SimpleButton()
        Me.btnPrintStatusCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnPrintStatusResume = New DevExpress.XtraEditors.SimpleButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblCoreStatus = New System.Windows.Forms.Label()
        Me.lblPrinterStatus = New System.Windows.Forms.Label()
        Me.lblBarcodeStatus = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.btnMenu = New System.Windows.Forms.Button()
        Me.cmsMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.bgwRetrieveRFIDTable = New System.ComponentModel.BackgroundWorker()
        Me.pnlCurrentUserPermissions.SuspendLayout()
        Me.pnlElapsedTimeOuter.SuspendLayout()
        Me.pnlElapsedTimeMiddle.SuspendLayout()
        Me.pnlElapsedTimeInner.SuspendLayout()
        Me.tlgrfMain.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.pnlContainer.SuspendLayout()
        Me.tlgrfScreenContainer.SuspendLayout()
        Me.tlgrfCell.SuspendLayout()
        Me.pnlControls.SuspendLayout()
        Me.pnlLabelSpecificationOuter.SuspendLayout()
        Me.pnlLabelSpecificationMiddle.SuspendLayout()
        Me.pnlLabelSpecificationInner.SuspendLayout()
        CType(Me.pbLabelSpecification, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTransactionIDOuter.SuspendLayout()
        Me.pnlTransactionIDMiddle.SuspendLayout()
        Me.pnlTransactionIDInner.SuspendLayout()
        CType(Me.pbTransactionID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTransactionID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlUnitOfMeasureOuter.SuspendLayout()
        Me.pnlUnitOfMeasureMiddle.SuspendLayout()
        Me.pnlUnitOfMeasureInner.SuspendLayout()
        CType(Me.pbUnitOfMeasure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPackUnitOfMeasure.SuspendLayout()
        Me.pnlResultDisplayOuter.SuspendLayout()
        Me.pnlResultDisplayMiddle.SuspendLayout()
        Me.pnlResultDisplayInner.SuspendLayout()
        Me.tabResult.SuspendLayout()
        Me.tabResultTextual.SuspendLayout()
        CType(Me.txtResultTextual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabResultGraphical.SuspendLayout()
        CType(Me.pbResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlQuantitySpecificationOuter.SuspendLayout()
        Me.pnlQuantitySpecificationMiddle.SuspendLayout()
        Me.pnlQuantitySpecificationInner.SuspendLayout()
        Me.pnlQuantitySpecificationHelper.SuspendLayout()
        Me.tlgrfQuantitySpecification.SuspendLayout()
        CType(Me.lbxPart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlEmployeeSelectorOuter.SuspendLayout()
        Me.pnlEmployeeSelectorMiddle.SuspendLayout()
        Me.pnlEmployeeSelectorInner.SuspendLayout()
        Me.pnlEmployeeSelectorHelper.SuspendLayout()
        Me.tlgrfEmployeeSelector.SuspendLayout()
        CType(Me.pbProcessSpecification, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCurrentUserDetails.SuspendLayout()
        Me.pnlProgress.SuspendLayout()
        Me.pnlElapsedTime.SuspendLayout()
        Me.pnlCurrentUserEditor.SuspendLayout()
        Me.tlgrfCurrentUserEditor.SuspendLayout()
        Me.pnlLoginOuter.SuspendLayout()
        Me.pnlLoginMiddle.SuspendLayout()
        Me.pnlLoginInner.SuspendLayout()
        Me.pnlLoginHelper.SuspendLayout()
        Me.tlgrfLogin.SuspendLayout()
        Me.mnuTop.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlPrintStatus.SuspendLayout()
        Me.pnlPrintStatusNotification.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.cmsMenu.SuspendLayout()
        Me.SuspendLayout()
        'tmrProgress
        Me.tmrProgress.Interval = 250
        'imgOperations
        Me.imgOperations.ImageStream = CType(resources.GetObject("imgOperations.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgOperations.TransparentColor = System.Drawing.Color.Transparent
        Me.imgOperations.Images.SetKeyName(0, "Bookmarks_16.png")
        'pnlCurrentUserPermissions
        Me.pnlCurrentUserPermissions.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.pnlCurrentUserPermissions.BackColor = System.Drawing.Color.Transparent
        Me.pnlCurrentUserPermissions.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlCurrentUserPermissions.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlCurrentUserPermissions.Controls.Add(Me.btnRegisterNotification)
        Me.pnlCurrentUserPermissions.Controls.Add(Me.lblCurrentUserPermissions)
        Me.pnlCurrentUserPermissions.Location = New System.Drawing.Point(559, 29)
        Me.pnlCurrentUserPermissions.Margin = New System.Windows.Forms.Padding(6)
        Me.pnlCurrentUserPermissions.Name = "pnlCurrentUserPermissions"
        Me.pnlCurrentUserPermissions.Size = New System.Drawing.Size(92, 35)
        Me.pnlCurrentUserPermissions.TabIndex = 1
        'btnRegisterNotification
        Me.btnRegisterNotification.AllowFocus = False
        Me.btnRegisterNotification.Appearance.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnRegisterNotification.Appearance.Options.UseFont = True
        Me.btnRegisterNotification.Appearance.Options.UseTextOptions = True
        Me.btnRegisterNotification.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.btnRegisterNotification.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.EllipsisCharacter
        Me.btnRegisterNotification.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.btnRegisterNotification.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnRegisterNotification.Location = New System.Drawing.Point(0, 0)
        Me.btnRegisterNotification.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.btnRegisterNotification.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnRegisterNotification.Name = "btnRegisterNotification"
        Me.btnRegisterNotification.Size = New System.Drawing.Size(92, 19)
        Me.btnRegisterNotification.TabIndex = 0
        Me.btnRegisterNotification.Text = "[Login]"
        'lblCurrentUserPermissions
        Me.lblCurrentUserPermissions.AutoSize = True
        Me.lblCurrentUserPermissions.Location = New System.Drawing.Point(418, 247)
        Me.lblCurrentUserPermissions.Name = "lblCurrentUserPermissions"
        Me.lblCurrentUserPermissions.Size = New System.Drawing.Size(72, 13)
        Me.lblCurrentUserPermissions.TabIndex = 0
        Me.lblCurrentUserPermissions.Text = "[Permis[ria]"
        Me.lblCurrentUserPermissions.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'btnCurrentUserEdit
        Me.btnCurrentUserEdit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCurrentUserEdit.Location = New System.Drawing.Point(300, 0)
        Me.btnCurrentUserEdit.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.btnCurrentUserEdit.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnCurrentUserEdit.Name = "btnCurrentUserEdit"
        Me.btnCurrentUserEdit.Size = New System.Drawing.Size(60, 25)
        Me.btnCurrentUserEdit.TabIndex = 1
        Me.btnCurrentUserEdit.Text = "Modifica"
        'pnlElapsedTimeOuter
        Me.pnlElapsedTimeOuter.BackColor = System.Drawing.Color.Transparent
        Me.pnlElapsedTimeOuter.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlElapsedTimeOuter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlElapsedTimeOuter.Controls.Add(Me.pnlElapsedTimeMiddle)
        Me.pnlElapsedTimeOuter.Location = New System.Drawing.Point(6, 29)
        Me.pnlElapsedTimeOuter.Margin = New System.Windows.Forms.Padding(6)
        Me.pnlElapsedTimeOuter.Name = "pnlElapsedTimeOuter"
        Me.pnlElapsedTimeOuter.Size = New System.Drawing.Size(79, 35)
        Me.pnlElapsedTimeOuter.TabIndex = 0
        'pnlElapsedTimeMiddle
        Me.pnlElapsedTimeMiddle.BackColor = System.Drawing.Color.Transparent
        Me.pnlElapsedTimeMiddle.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlElapsedTimeMiddle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlElapsedTimeMiddle.Controls.Add(Me.pnlElapsedTimeInner)
        Me.pnlElapsedTimeMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlElapsedTimeMiddle.Location = New System.Drawing.Point(0, 0)
        Me.pnlElapsedTimeMiddle.Name = "pnlElapsedTimeMiddle"
        Me.pnlElapsedTimeMiddle.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlElapsedTimeMiddle.Size = New System.Drawing.Size(79, 35)
        Me.pnlElapsedTimeMiddle.TabIndex = 0
        'pnlElapsedTimeInner
        Me.pnlElapsedTimeInner.BackColor = System.Drawing.Color.Transparent
        Me.pnlElapsedTimeInner.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlElapsedTimeInner.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlElapsedTimeInner.Controls.Add(Me.lblElapsedTime)
        Me.pnlElapsedTimeInner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlElapsedTimeInner.Location = New System.Drawing.Point(1, 1)
        Me.pnlElapsedTimeInner.Name = "pnlElapsedTimeInner"
        Me.pnlElapsedTimeInner.Size = New System.Drawing.Size(77, 33)
        Me.pnlElapsedTimeInner.TabIndex = 0
        'lblElapsedTime
        Me.lblElapsedTime.AutoSize = True
        Me.lblElapsedTime.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblElapsedTime.Location = New System.Drawing.Point(17, 9)
        Me.lblElapsedTime.Name = "lblElapsedTime"
        Me.lblElapsedTime.Size = New System.Drawing.Size(50, 16)
        Me.lblElapsedTime.TabIndex = 1
        Me.lblElapsedTime.Text = "[Orhc?"
        Me.lblElapsedTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'tmrSync
        Me.tmrSync.Interval = 500
        'tmrPoll
        Me.tmrPoll.Interval = 500
        'tlgrfMain
        Me.tlgrfMain.ColumnCount = 1
        Me.tlgrfMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlgrfMain.Controls.Add(Me.pnlHeader, 0, 0)
        Me.tlgrfMain.Controls.Add(Me.pnlContainer, 0, 1)
        Me.tlgrfMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlgrfMain.Location = New System.Drawing.Point(0, 0)
        Me.tlgrfMain.Name = "tlgrfMain"
        Me.tlgrfMain.Padding = New System.Windows.Forms.Padding(18, 65, 18, 26)
        Me.tlgrfMain.RowCount = 2
        Me.tlgrfMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlgrfMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlgrfMain.Size = New System.Drawing.Size(1012, 729)
        Me.tlgrfMain.TabIndex = 0
        'pnlHeader
        Me.pnlHeader.Controls.Add(Me.btnCurrentUserEdit)
        Me.pnlHeader.Controls.Add(Me.btnMenu)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(21, 68)
        Me.pnlHeader.Margin = New System.Windows.Forms.Padding(3, 3, 3, 20)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(970, 25)
        Me.pnlHeader.TabIndex = 0
        'pnlContainer
        Me.pnlContainer.Controls.Add(Me.tlgrfScreenContainer)
        Me.pnlContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlContainer.Location = New System.Drawing.Point(21, 114)
        Me.pnlContainer.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.pnlContainer.Name = "pnlContainer"
        Me.pnlContainer.Size = New System.Drawing.Size(970, 586)
        Me.pnlContainer.TabIndex = 1
        'tlgrfScreenContainer
        Me.tlgrfScreenContainer.ColumnCount = 2
        Me.tlgrfScreenContainer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlgrfScreenContainer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlgrfScreenContainer.Controls.Add(Me.tlgrfCell, 0, 0)
        Me.tlgrfScreenContainer.Controls.Add(Me.Panel2, 1, 0)
        Me.tlgrfScreenContainer.Controls.Add(Me.pnlPrintStatus, 1, 1)
        Me.tlgrfScreenContainer.Controls.Add(Me.pnlPrintStatusNotification, 1, 2)
        Me.tlgrfScreenContainer.Controls.Add(Me.TableLayoutPanel1, 1, 3)
        Me.tlgrfScreenContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlgrfScreenContainer.Location = New System.Drawing.Point(0, 0)
        Me.tlgrfScreenContainer.Name = "tlgrfScreenContainer"
        Me.tlgrfScreenContainer.RowCount = 1
        Me.tlgrfScreenContainer.RowCount = 4
        Me.tlgrfScreenContainer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlgrfScreenContainer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 140.0!))
        Me.tlgrfScreenContainer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.tlgrfScreenContainer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tlgrfScreenContainer.Size = New System.Drawing.Size(970, 586)
        Me.tlgrfScreenContainer.TabIndex = 0
        'tmrClock
        Me.tmrClock.Enabled = True
        'tmrHeartbeat
        Me.tmrHeartbeat.Enabled = True
        Me.tmrHeartbeat.Interval = 60000
        'tlgrfCell
        Me.tlgrfCell.ColumnCount = 1
        Me.tlgrfCell.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 102.513!))
        Me.tlgrfCell.Controls.Add(Me.pnlControls, 0, 1)
        Me.tlgrfCell.Controls.Add(Me.pnlCurrentUserEditor, 0, 0)
        Me.tlgrfCell.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlgrfCell.Location = New System.Drawing.Point(0, 0)
        Me.tlgrfCell.Name = "tlgrfCell"
        Me.tlgrfCell.RowCount = 2
        Me.tlgrfCell.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlgrfCell.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlgrfScreenContainer.SetRowSpan(Me.tlgrfCell, 4)
        Me.tlgrfCell.Size = New System.Drawing.Size(486, 586)
        Me.tlgrfCell.TabIndex = 0
        'pnlControls
        Me.pnlControls.BackColor = System.Drawing.Color.Transparent
        Me.pnlControls.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlControls.Controls.Add(Me.btnPrinterOpenDialog)
        Me.pnlControls.Controls.Add(Me.btnSkipChangePrinter)
        Me.pnlControls.Controls.Add(Me.pnlLabelSpecificationOuter)
        Me.pnlControls.Controls.Add(Me.lblLabelSpecification)
        Me.pnlControls.Controls.Add(Me.lblTransactionID)
        Me.pnlControls.Controls.Add(Me.pnlTransactionIDOuter)
        Me.pnlControls.Controls.Add(Me.txtTransactionID)
        Me.pnlControls.Controls.Add(Me.pnlUnitOfMeasureOuter)
        Me.pnlControls.Controls.Add(Me.pnlResultDisplayOuter)
        Me.pnlControls.Controls.Add(Me.lblResult)
        Me.pnlControls.Controls.Add(Me.pnlQuantitySpecificationOuter)
        Me.pnlControls.Controls.Add(Me.pnlEmployeeSelectorOuter)
        Me.pnlControls.Controls.Add(Me.btnPrinterCloseDialog)
        Me.pnlControls.Controls.Add(Me.pbProcessSpecification)
        Me.pnlControls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlControls.Location = New System.Drawing.Point(3, 71)
        Me.pnlControls.Name = "pnlControls"
        Me.pnlControls.Size = New System.Drawing.Size(480, 512)
        Me.pnlControls.TabIndex = 1
        'btnPrinterOpenDialog
        Me.btnPrinterOpenDialog.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.btnPrinterOpenDialog.Appearance.BorderColor = System.Drawing.Color.Transparent
        Me.btnPrinterOpenDialog.Appearance.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnPrinterOpenDialog.Appearance.Options.UseBackColor = True
        Me.btnPrinterOpenDialog.Appearance.Options.UseBorderColor = True
        Me.btnPrinterOpenDialog.Appearance.Options.UseFont = True
        Me.btnPrinterOpenDialog.Location = New System.Drawing.Point(390, 38)
        Me.btnPrinterOpenDialog.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.btnPrinterOpenDialog.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnPrinterOpenDialog.Name = "btnPrinterOpenDialog"
        Me.btnPrinterOpenDialog.Size = New System.Drawing.Size(50, 26)
        Me.btnPrinterOpenDialog.TabIndex = 2
        Me.btnPrinterOpenDialog.Text = "------"
        'btnSkipChangePrinter
        Me.btnSkipChangePrinter.AllowFocus = False
        Me.btnSkipChangePrinter.Appearance.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnSkipChangePrinter.Appearance.Options.UseFont = True
        Me.btnSkipChangePrinter.Appearance.Options.UseTextOptions = True
        Me.btnSkipChangePrinter.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnSkipChangePrinter.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.btnSkipChangePrinter.Location = New System.Drawing.Point(195, 483)
        Me.btnSkipChangePrinter.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.btnSkipChangePrinter.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnSkipChangePrinter.Name = "btnSkipChangePrinter"
        Me.btnSkipChangePrinter.Size = New System.Drawing.Size(110, 19)
        Me.btnSkipChangePrinter.TabIndex = 3
        Me.btnSkipChangePrinter.Text = "Salt & Modific"
        Me.btnSkipChangePrinter.Visible = False
        'pnlLabelSpecificationOuter
        Me.pnlLabelSpecificationOuter.BackColor = System.Drawing.Color.Transparent
        Me.pnlLabelSpecificationOuter.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlLabelSpecificationOuter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlLabelSpecificationOuter.Controls.Add(Me.pnlLabelSpecificationMiddle)
        Me.pnlLabelSpecificationOuter.Location = New System.Drawing.Point(261, 20)
        Me.pnlLabelSpecificationOuter.Name = "pnlLabelSpecificationOuter"
        Me.pnlLabelSpecificationOuter.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlLabelSpecificationOuter.Size = New System.Drawing.Size(178, 21)
        Me.pnlLabelSpecificationOuter.TabIndex = 1
        'pnlLabelSpecificationMiddle
        Me.pnlLabelSpecificationMiddle.BackColor = System.Drawing.Color.Transparent
        Me.pnlLabelSpecificationMiddle.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlLabelSpecificationMiddle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlLabelSpecificationMiddle.Controls.Add(Me.pnlLabelSpecificationInner)
        Me.pnlLabelSpecificationMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLabelSpecificationMiddle.Location = New System.Drawing.Point(1, 1)
        Me.pnlLabelSpecificationMiddle.Name = "pnlLabelSpecificationMiddle"
        Me.pnlLabelSpecificationMiddle.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlLabelSpecificationMiddle.Size = New System.Drawing.Size(176, 19)
        Me.pnlLabelSpecificationMiddle.TabIndex = 0
        'pnlLabelSpecificationInner
        Me.pnlLabelSpecificationInner.BackColor = System.Drawing.Color.Transparent
        Me.pnlLabelSpecificationInner.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlLabelSpecificationInner.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlLabelSpecificationInner.Controls.Add(Me.pbLabelSpecification)
        Me.pnlLabelSpecificationInner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLabelSpecificationInner.Location = New System.Drawing.Point(1, 1)
        Me.pnlLabelSpecificationInner.Name = "pnlLabelSpecificationInner"
        Me.pnlLabelSpecificationInner.Size = New System.Drawing.Size(174, 17)
        Me.pnlLabelSpecificationInner.TabIndex = 0
        'pbLabelSpecification
        Me.pbLabelSpecification.Location = New System.Drawing.Point(38, 38)
        Me.pbLabelSpecification.Name = "pbLabelSpecification"
        Me.pbLabelSpecification.Size = New System.Drawing.Size(20, 20)
        Me.pbLabelSpecification.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbLabelSpecification.TabIndex = 1
        Me.pbLabelSpecification.TabStop = False
        'lblLabelSpecification
        Me.lblLabelSpecification.AutoSize = True
        Me.lblLabelSpecification.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblLabelSpecification.Location = New System.Drawing.Point(304, 8)
        Me.lblLabelSpecification.Name = "lblLabelSpecification"
        Me.lblLabelSpecification.Size = New System.Drawing.Size(92, 13)
        Me.lblLabelSpecification.TabIndex = 0
        Me.lblLabelSpecification.Text = "[Template di Stamp]"
        Me.lblLabelSpecification.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lblTransactionID
        Me.lblTransactionID.AutoSize = True
        Me.lblTransactionID.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblTransactionID.Location = New System.Drawing.Point(316, 46)
        Me.lblTransactionID.Name = "lblTransactionID"
        Me.lblTransactionID.Size = New System.Drawing.Size(71, 13)
        Me.lblTransactionID.TabIndex = 2
        Me.lblTransactionID.Text = "[ID Transazione]"
        Me.lblTransactionID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTransactionID.Visible = False
        'pnlTransactionIDOuter
        Me.pnlTransactionIDOuter.BackColor = System.Drawing.Color.Transparent
        Me.pnlTransactionIDOuter.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlTransactionIDOuter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlTransactionIDOuter.Controls.Add(Me.pnlTransactionIDMiddle)
        Me.pnlTransactionIDOuter.Location = New System.Drawing.Point(261, 61)
        Me.pnlTransactionIDOuter.Name = "pnlTransactionIDOuter"
        Me.pnlTransactionIDOuter.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlTransactionIDOuter.Size = New System.Drawing.Size(178, 21)
        Me.pnlTransactionIDOuter.TabIndex = 3
        Me.pnlTransactionIDOuter.Visible = False
        'pnlTransactionIDMiddle
        Me.pnlTransactionIDMiddle.BackColor = System.Drawing.Color.Transparent
        Me.pnlTransactionIDMiddle.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlTransactionIDMiddle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlTransactionIDMiddle.Controls.Add(Me.pnlTransactionIDInner)
        Me.pnlTransactionIDMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTransactionIDMiddle.Location = New System.Drawing.Point(1, 1)
        Me.pnlTransactionIDMiddle.Name = "pnlTransactionIDMiddle"
        Me.pnlTransactionIDMiddle.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlTransactionIDMiddle.Size = New System.Drawing.Size(176, 19)
        Me.pnlTransactionIDMiddle.TabIndex = 0
        'pnlTransactionIDInner
        Me.pnlTransactionIDInner.BackColor = System.Drawing.Color.Transparent
        Me.pnlTransactionIDInner.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlTransactionIDInner.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlTransactionIDInner.Controls.Add(Me.pbTransactionID)
        Me.pnlTransactionIDInner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTransactionIDInner.Location = New System.Drawing.Point(1, 1)
        Me.pnlTransactionIDInner.Name = "pnlTransactionIDInner"
        Me.pnlTransactionIDInner.Size = New System.Drawing.Size(174, 17)
        Me.pnlTransactionIDInner.TabIndex = 0
        'pbTransactionID
        Me.pbTransactionID.Location = New System.Drawing.Point(0, 0)
        Me.pbTransactionID.Name = "pbTransactionID"
        Me.pbTransactionID.Size = New System.Drawing.Size(20, 20)
        Me.pbTransactionID.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbTransactionID.TabIndex = 0
        Me.pbTransactionID.TabStop = False
        'txtTransactionID
        Me.txtTransactionID.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.txtTransactionID.Appearance.BorderColor = System.Drawing.Color.Transparent
        Me.txtTransactionID.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtTransactionID.Appearance.Options.UseBackColor = True
        Me.txtTransactionID.Appearance.Options.UseBorderColor = True
        Me.txtTransactionID.Appearance.Options.UseFont = True
        Me.txtTransactionID.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.txtTransactionID.LookAndFeel.UseDefaultLookAndFeel = False
        Me.txtTransactionID.Location = New System.Drawing.Point(264, 63)
        Me.txtTransactionID.Name = "txtTransactionID"
        Me.txtTransactionID.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.txtTransactionID.Properties.Appearance.BorderColor = System.Drawing.Color.Transparent
        Me.txtTransactionID.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTransactionID.Properties.Appearance.Options.UseBackColor = True
        Me.txtTransactionID.Properties.Appearance.Options.UseBorderColor = True
        Me.txtTransactionID.Properties.Appearance.Options.UseFont = True
        Me.txtTransactionID.Properties.Appearance.Options.UseTextOptions = True
        Me.txtTransactionID.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtTransactionID.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.txtTransactionID.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.txtTransactionID.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.txtTransactionID.Size = New System.Drawing.Size(172, 19)
        Me.txtTransactionID.TabIndex = 4
        'pnlUnitOfMeasureOuter
        Me.pnlUnitOfMeasureOuter.BackColor = System.Drawing.Color.Transparent
        Me.pnlUnitOfMeasureOuter.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlUnitOfMeasureOuter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlUnitOfMeasureOuter.Controls.Add(Me.pnlUnitOfMeasureMiddle)
        Me.pnlUnitOfMeasureOuter.Location = New System.Drawing.Point(327, 102)
        Me.pnlUnitOfMeasureOuter.Name = "pnlUnitOfMeasureOuter"
        Me.pnlUnitOfMeasureOuter.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlUnitOfMeasureOuter.Size = New System.Drawing.Size(112, 30)
        Me.pnlUnitOfMeasureOuter.TabIndex = 5
        Me.pnlUnitOfMeasureOuter.Visible = False
        'pnlUnitOfMeasureMiddle
        Me.pnlUnitOfMeasureMiddle.BackColor = System.Drawing.Color.Transparent
        Me.pnlUnitOfMeasureMiddle.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlUnitOfMeasureMiddle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlUnitOfMeasureMiddle.Controls.Add(Me.pnlUnitOfMeasureInner)
        Me.pnlUnitOfMeasureMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlUnitOfMeasureMiddle.Location = New System.Drawing.Point(1, 1)
        Me.pnlUnitOfMeasureMiddle.Name = "pnlUnitOfMeasureMiddle"
        Me.pnlUnitOfMeasureMiddle.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlUnitOfMeasureMiddle.Size = New System.Drawing.Size(110, 28)
        Me.pnlUnitOfMeasureMiddle.TabIndex = 0
        'pnlUnitOfMeasureInner
        Me.pnlUnitOfMeasureInner.BackColor = System.Drawing.Color.Transparent
        Me.pnlUnitOfMeasureInner.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlUnitOfMeasureInner.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlUnitOfMeasureInner.Controls.Add(Me.pbUnitOfMeasure)
        Me.pnlUnitOfMeasureInner.Controls.Add(Me.pnlPackUnitOfMeasure)
        Me.pnlUnitOfMeasureInner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlUnitOfMeasureInner.Location = New System.Drawing.Point(1, 1)
        Me.pnlUnitOfMeasureInner.Name = "pnlUnitOfMeasureInner"
        Me.pnlUnitOfMeasureInner.Size = New System.Drawing.Size(108, 26)
        Me.pnlUnitOfMeasureInner.TabIndex = 0
        'pbUnitOfMeasure
        Me.pbUnitOfMeasure.Location = New System.Drawing.Point(0, 0)
        Me.pbUnitOfMeasure.Name = "pbUnitOfMeasure"
        Me.pbUnitOfMeasure.Size = New System.Drawing.Size(18, 18)
        Me.pbUnitOfMeasure.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbUnitOfMeasure.TabIndex = 0
        Me.pbUnitOfMeasure.TabStop = False
        'pnlPackUnitOfMeasure
        Me.pnlPackUnitOfMeasure.BackColor = System.Drawing.Color.Transparent
        Me.pnlPackUnitOfMeasure.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlPackUnitOfMeasure.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlPackUnitOfMeasure.Controls.Add(Me.lblUnitOfMeasure)
        Me.pnlPackUnitOfMeasure.Location = New System.Drawing.Point(18, 0)
        Me.pnlPackUnitOfMeasure.Name = "pnlPackUnitOfMeasure"
        Me.pnlPackUnitOfMeasure.Size = New System.Drawing.Size(89, 25)
        Me.pnlPackUnitOfMeasure.TabIndex = 3
        'lblUnitOfMeasure
        Me.lblUnitOfMeasure.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblUnitOfMeasure.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblUnitOfMeasure.Location = New System.Drawing.Point(0, 0)
        Me.lblUnitOfMeasure.Name = "lblUnitOfMeasure"
        Me.lblUnitOfMeasure.Size = New System.Drawing.Size(89, 25)
        Me.lblUnitOfMeasure.TabIndex = 0
        Me.lblUnitOfMeasure.Text = "[Imbal]"
        Me.lblUnitOfMeasure.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'pnlResultDisplayOuter
        Me.pnlResultDisplayOuter.BackColor = System.Drawing.Color.Transparent
        Me.pnlResultDisplayOuter.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlResultDisplayOuter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlResultDisplayOuter.Controls.Add(Me.pnlResultDisplayMiddle)
        Me.pnlResultDisplayOuter.Location = New System.Drawing.Point(3, 20)
        Me.pnlResultDisplayOuter.Name = "pnlResultDisplayOuter"
        Me.pnlResultDisplayOuter.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlResultDisplayOuter.Size = New System.Drawing.Size(226, 435)
        Me.pnlResultDisplayOuter.TabIndex = 0
        'pnlResultDisplayMiddle
        Me.pnlResultDisplayMiddle.BackColor = System.Drawing.Color.Transparent
        Me.pnlResultDisplayMiddle.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlResultDisplayMiddle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlResultDisplayMiddle.Controls.Add(Me.pnlResultDisplayInner)
        Me.pnlResultDisplayMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlResultDisplayMiddle.Location = New System.Drawing.Point(1, 1)
        Me.pnlResultDisplayMiddle.Name = "pnlResultDisplayMiddle"
        Me.pnlResultDisplayMiddle.Padding = New System.Windows.Forms.Padding(3)
        Me.pnlResultDisplayMiddle.Size = New System.Drawing.Size(224, 433)
        Me.pnlResultDisplayMiddle.TabIndex = 0
        'pnlResultDisplayInner
        Me.pnlResultDisplayInner.BackColor = System.Drawing.Color.Transparent
        Me.pnlResultDisplayInner.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlResultDisplayInner.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlResultDisplayInner.Controls.Add(Me.tabResult)
        Me.pnlResultDisplayInner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlResultDisplayInner.Location = New System.Drawing.Point(3, 3)
        Me.pnlResultDisplayInner.Name = "pnlResultDisplayInner"
        Me.pnlResultDisplayInner.Size = New System.Drawing.Size(218, 427)
        Me.pnlResultDisplayInner.TabIndex = 0
        'tabResult
        Me.tabResult.Controls.Add(Me.tabResultTextual)
        Me.tabResult.Controls.Add(Me.tabResultGraphical)
        Me.tabResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabResult.ItemSize = New System.Drawing.Size(40, 21)
        Me.tabResult.Location = New System.Drawing.Point(0, 0)
        Me.tabResult.Name = "tabResult"
        Me.tabResult.SelectedIndex = 0
        Me.tabResult.Size = New System.Drawing.Size(218, 427)
        Me.tabResult.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tabResult.TabIndex = 0
        'tabResultTextual
        Me.tabResultTextual.Controls.Add(Me.txtResultTextual)
        Me.tabResultTextual.Location = New System.Drawing.Point(4, 25)
        Me.tabResultTextual.Name = "tabResultTextual"
        Me.tabResultTextual.Padding = New System.Windows.Forms.Padding(12)
        Me.tabResultTextual.Size = New System.Drawing.Size(210, 398)
        Me.tabResultTextual.TabIndex = 0
        Me.tabResultTextual.Text = "Normal"
        Me.tabResultTextual.UseVisualStyleBackColor = True
        'txtResultTextual
        Me.txtResultTextual.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtResultTextual.Location = New System.Drawing.Point(12, 12)
        Me.txtResultTextual.Name = "txtResultTextual"
        Me.txtResultTextual.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.txtResultTextual.Properties.Appearance.BorderColor = System.Drawing.Color.Transparent
        Me.txtResultTextual.Properties.Appearance.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResultTextual.Properties.Appearance.Options.UseBackColor = True
        Me.txtResultTextual.Properties.Appearance.Options.UseBorderColor = True
        Me.txtResultTextual.Properties.Appearance.Options.UseFont = True
        Me.txtResultTextual.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.txtResultTextual.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.txtResultTextual.Properties.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtResultTextual.Size = New System.Drawing.Size(186, 374)
        Me.txtResultTextual.TabIndex = 0
        'tabResultGraphical
        Me.tabResultGraphical.AutoScroll = True
        Me.tabResultGraphical.BackColor = System.Drawing.Color.DimGray
        Me.tabResultGraphical.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.tabResultGraphical.Controls.Add(Me.pbResult)
        Me.tabResultGraphical.Location = New System.Drawing.Point(4, 25)
        Me.tabResultGraphical.Name = "tabResultGraphical"
        Me.tabResultGraphical.Size = New System.Drawing.Size(210, 398)
        Me.tabResultGraphical.TabIndex = 1
        Me.tabResultGraphical.Text = "Ingrand"
        Me.tabResultGraphical.UseVisualStyleBackColor = True
        'pbResult
        Me.pbResult.BackColor = System.Drawing.Color.White
        Me.pbResult.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbResult.Dock = System.Windows.Forms.DockStyle.Left
        Me.pbResult.Location = New System.Drawing.Point(0, 0)
        Me.pbResult.Name = "pbResult"
        Me.pbResult.Size = New System.Drawing.Size(200, 398)
        Me.pbResult.TabIndex = 0
        Me.pbResult.TabStop = False
        'lblResult
        Me.lblResult.AutoSize = True
        Me.lblResult.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblResult.Location = New System.Drawing.Point(113, 8)
        Me.lblResult.Name = "lblResult"
        Me.lblResult.Size = New System.Drawing.Size(79, 13)
        Me.lblResult.TabIndex = 0
        Me.lblResult.Text = "[Aperca Dado]"
        Me.lblResult.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'pnlQuantitySpecificationOuter
        Me.pnlQuantitySpecificationOuter.BackColor = System.Drawing.Color.Transparent
        Me.pnlQuantitySpecificationOuter.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlQuantitySpecificationOuter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlQuantitySpecificationOuter.Controls.Add(Me.pnlQuantitySpecificationMiddle)
        Me.pnlQuantitySpecificationOuter.Location = New System.Drawing.Point(261, 171)
        Me.pnlQuantitySpecificationOuter.Name = "pnlQuantitySpecificationOuter"
        Me.pnlQuantitySpecificationOuter.Size = New System.Drawing.Size(178, 136)
        Me.pnlQuantitySpecificationOuter.TabIndex = 3
        'pnlQuantitySpecificationMiddle
        Me.pnlQuantitySpecificationMiddle.BackColor = System.Drawing.Color.Transparent
        Me.pnlQuantitySpecificationMiddle.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlQuantitySpecificationMiddle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlQuantitySpecificationMiddle.Controls.Add(Me.pnlQuantitySpecificationInner)
        Me.pnlQuantitySpecificationMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlQuantitySpecificationMiddle.Location = New System.Drawing.Point(0, 0)
        Me.pnlQuantitySpecificationMiddle.Name = "pnlQuantitySpecificationMiddle"
        Me.pnlQuantitySpecificationMiddle.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.pnlQuantitySpecificationMiddle.Size = New System.Drawing.Size(178, 136)
        Me.pnlQuantitySpecificationMiddle.TabIndex = 0
        'pnlQuantitySpecificationInner
        Me.pnlQuantitySpecificationInner.BackColor = System.Drawing.Color.Transparent
        Me.pnlQuantitySpecificationInner.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlQuantitySpecificationInner.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlQuantitySpecificationInner.Controls.Add(Me.pnlQuantitySpecificationHelper)
        Me.pnlQuantitySpecificationInner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlQuantitySpecificationInner.Location = New System.Drawing.Point(2, 0)
        Me.pnlQuantitySpecificationInner.Name = "pnlQuantitySpecificationInner"
        Me.pnlQuantitySpecificationInner.Size = New System.Drawing.Size(174, 136)
        Me.pnlQuantitySpecificationInner.TabIndex = 1
        'pnlQuantitySpecificationHelper
        Me.pnlQuantitySpecificationHelper.BackColor = System.Drawing.Color.Transparent
        Me.pnlQuantitySpecificationHelper.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlQuantitySpecificationHelper.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlQuantitySpecificationHelper.Controls.Add(Me.tlgrfQuantitySpecification)
        Me.pnlQuantitySpecificationHelper.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlQuantitySpecificationHelper.Location = New System.Drawing.Point(0, 0)
        Me.pnlQuantitySpecificationHelper.Name = "pnlQuantitySpecificationHelper"
        Me.pnlQuantitySpecificationHelper.Size = New System.Drawing.Size(174, 136)
        Me.pnlQuantitySpecificationHelper.TabIndex = 0
        'tlgrfQuantitySpecification
        Me.tlgrfQuantitySpecification.ColumnCount = 1
        Me.tlgrfQuantitySpecification.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlgrfQuantitySpecification.Controls.Add(Me.ltbxQuantity, 0, 1)
        Me.tlgrfQuantitySpecification.Controls.Add(Me.lbxPart, 0, 0)
        Me.tlgrfQuantitySpecification.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlgrfQuantitySpecification.Location = New System.Drawing.Point(0, 0)
        Me.tlgrfQuantitySpecification.Name = "tlgrfQuantitySpecification"
        Me.tlgrfQuantitySpecification.Padding = New System.Windows.Forms.Padding(1)
        Me.tlgrfQuantitySpecification.RowCount = 2
        Me.tlgrfQuantitySpecification.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlgrfQuantitySpecification.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlgrfQuantitySpecification.Size = New System.Drawing.Size(174, 136)
        Me.tlgrfQuantitySpecification.TabIndex = 0
        'ltbxQuantity
        Me.ltbxQuantity.Dock = System.Windows.Forms.DockStyle.Top
        Me.ltbxQuantity.Location = New System.Drawing.Point(4, 73)
        Me.ltbxQuantity.Name = "ltbxQuantity"
        Me.ltbxQuantity.Size = New System.Drawing.Size(166, 59)
        Me.ltbxQuantity.TabIndex = 0
        'lbxPart
        Me.lbxPart.Appearance.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbxPart.Appearance.Options.UseFont = True
        Me.lbxPart.Appearance.Options.UseTextOptions = True
        Me.lbxPart.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.lbxPart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbxPart.Location = New System.Drawing.Point(4, 4)
        Me.lbxPart.Name = "lbxPart"
        Me.lbxPart.Size = New System.Drawing.Size(166, 62)
        Me.lbxPart.TabIndex = 1
        'pnlEmployeeSelectorOuter
        Me.pnlEmployeeSelectorOuter.BackColor = System.Drawing.Color.Transparent
        Me.pnlEmployeeSelectorOuter.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlEmployeeSelectorOuter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlEmployeeSelectorOuter.Controls.Add(Me.pnlEmployeeSelectorMiddle)
        Me.pnlEmployeeSelectorOuter.Location = New System.Drawing.Point(261, 333)
        Me.pnlEmployeeSelectorOuter.Name = "pnlEmployeeSelectorOuter"
        Me.pnlEmployeeSelectorOuter.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlEmployeeSelectorOuter.Size = New System.Drawing.Size(178, 122)
        Me.pnlEmployeeSelectorOuter.TabIndex = 2
        'pnlEmployeeSelectorMiddle
        Me.pnlEmployeeSelectorMiddle.BackColor = System.Drawing.Color.Transparent
        Me.pnlEmployeeSelectorMiddle.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlEmployeeSelectorMiddle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlEmployeeSelectorMiddle.Controls.Add(Me.pnlEmployeeSelectorInner)
        Me.pnlEmployeeSelectorMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlEmployeeSelectorMiddle.Location = New System.Drawing.Point(1, 1)
        Me.pnlEmployeeSelectorMiddle.Name = "pnlEmployeeSelectorMiddle"
        Me.pnlEmployeeSelectorMiddle.Size = New System.Drawing.Size(176, 120)
        Me.pnlEmployeeSelectorMiddle.TabIndex = 0
        'pnlEmployeeSelectorInner
        Me.pnlEmployeeSelectorInner.BackColor = System.Drawing.SystemColors.Highlight
        Me.pnlEmployeeSelectorInner.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlEmployeeSelectorInner.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlEmployeeSelectorInner.Controls.Add(Me.pnlEmployeeSelectorHelper)
        Me.pnlEmployeeSelectorInner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlEmployeeSelectorInner.Location = New System.Drawing.Point(0, 0)
        Me.pnlEmployeeSelectorInner.Name = "pnlEmployeeSelectorInner"
        Me.pnlEmployeeSelectorInner.Size = New System.Drawing.Size(176, 120)
        Me.pnlEmployeeSelectorInner.TabIndex = 0
        'pnlEmployeeSelectorHelper
        Me.pnlEmployeeSelectorHelper.BackColor = System.Drawing.Color.Transparent
        Me.pnlEmployeeSelectorHelper.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlEmployeeSelectorHelper.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlEmployeeSelectorHelper.Controls.Add(Me.tlgrfEmployeeSelector)
        Me.pnlEmployeeSelectorHelper.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlEmployeeSelectorHelper.Location = New System.Drawing.Point(0, 0)
        Me.pnlEmployeeSelectorHelper.Name = "pnlEmployeeSelectorHelper"
        Me.pnlEmployeeSelectorHelper.Size = New System.Drawing.Size(176, 120)
        Me.pnlEmployeeSelectorHelper.TabIndex = 0
        'tlgrfEmployeeSelector
        Me.tlgrfEmployeeSelector.ColumnCount = 1
        Me.tlgrfEmployeeSelector.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlgrfEmployeeSelector.Controls.Add(Me.ltbxEPCISEmployeeID, 0, 0)
        Me.tlgrfEmployeeSelector.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlgrfEmployeeSelector.Location = New System.Drawing.Point(0, 0)
        Me.tlgrfEmployeeSelector.Name = "tlgrfEmployeeSelector"
        Me.tlgrfEmployeeSelector.Padding = New System.Windows.Forms.Padding(1)
        Me.tlgrfEmployeeSelector.RowCount = 1
        Me.tlgrfEmployeeSelector.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlgrfEmployeeSelector.Size = New System.Drawing.Size(176, 120)
        Me.tlgrfEmployeeSelector.TabIndex = 0
        'ltbxEPCISEmployeeID
        Me.ltbxEPCISEmployeeID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ltbxEPCISEmployeeID.Location = New System.Drawing.Point(4, 4)
        Me.ltbxEPCISEmployeeID.Name = "ltbxEPCISEmployeeID"
        Me.ltbxEPCISEmployeeID.Size = New System.Drawing.Size(168, 112)
        Me.ltbxEPCISEmployeeID.TabIndex = 0
        'btnPrinterCloseDialog
        Me.btnPrinterCloseDialog.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.btnPrinterCloseDialog.Appearance.BorderColor = System.Drawing.Color.Transparent
        Me.btnPrinterCloseDialog.Appearance.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnPrinterCloseDialog.Appearance.Options.UseBackColor = True
        Me.btnPrinterCloseDialog.Appearance.Options.UseBorderColor = True
        Me.btnPrinterCloseDialog.Appearance.Options.UseFont = True
        Me.btnPrinterCloseDialog.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnPrinterCloseDialog.Location = New System.Drawing.Point(390, 63)
        Me.btnPrinterCloseDialog.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.btnPrinterCloseDialog.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnPrinterCloseDialog.Name = "btnPrinterCloseDialog"
        Me.btnPrinterCloseDialog.Size = New System.Drawing.Size(50, 26)
        Me.btnPrinterCloseDialog.TabIndex = 3
        Me.btnPrinterCloseDialog.Text = "------"
        'pbProcessSpecification
        Me.pbProcessSpecification.BackColor = System.Drawing.Color.Transparent
        Me.pbProcessSpecification.Image = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.Printer_String_32
        Me.pbProcessSpecification.Location = New System.Drawing.Point(264, 38)
        Me.pbProcessSpecification.Name = "pbProcessSpecification"
        Me.pbProcessSpecification.Size = New System.Drawing.Size(120, 26)
        Me.pbProcessSpecification.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbProcessSpecification.TabIndex = 3
        Me.pbProcessSpecification.TabStop = False
        'ttMain
        Me.ttMain.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        'picProgress
        Me.picProgress.Image = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.bee_1_80
        Me.picProgress.Location = New System.Drawing.Point(0, 0)
        Me.picProgress.Name = "picProgress"
        Me.picProgress.Size = New System.Drawing.Size(80, 80)
        Me.picProgress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picProgress.TabIndex = 0
        Me.picProgress.TabStop = False
        Me.ttMain.SetToolTip(Me.picProgress, "Loading [Electronic Shop Order]")
        'btnCurrentUserCancel
        Me.btnCurrentUserCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCurrentUserCancel.Location = New System.Drawing.Point(240, 0)
        Me.btnCurrentUserCancel.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.btnCurrentUserCancel.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnCurrentUserCancel.Name = "btnCurrentUserCancel"
        Me.btnCurrentUserCancel.Size = New System.Drawing.Size(60, 25)
        Me.btnCurrentUserCancel.TabIndex = 2
        Me.btnCurrentUserCancel.Text = "Annulla"
        'pnlCurrentUserDetails
        Me.pnlCurrentUserDetails.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.pnlCurrentUserDetails.BackColor = System.Drawing.Color.Transparent
        Me.pnlCurrentUserDetails.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlCurrentUserDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlCurrentUserDetails.Controls.Add(Me.lblCurrentUserDetails)
        Me.pnlCurrentUserDetails.Location = New System.Drawing.Point(91, 29)
        Me.pnlCurrentUserDetails.Margin = New System.Windows.Forms.Padding(6)
        Me.pnlCurrentUserDetails.Name = "pnlCurrentUserDetails"
        Me.pnlCurrentUserDetails.Size = New System.Drawing.Size(456, 35)
        Me.pnlCurrentUserDetails.TabIndex = 0
        'lblCurrentUserDetails
        Me.lblCurrentUserDetails.AutoSize = True
        Me.lblCurrentUserDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCurrentUserDetails.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblCurrentUserDetails.Location = New System.Drawing.Point(0, 0)
        Me.lblCurrentUserDetails.Name = "lblCurrentUserDetails"
        Me.lblCurrentUserDetails.Size = New System.Drawing.Size(129, 16)
        Me.lblCurrentUserDetails.TabIndex = 1
        Me.lblCurrentUserDetails.Text = "[Sessione non iniziata]"
        Me.lblCurrentUserDetails.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'pnlProgress
        Me.pnlProgress.BackColor = System.Drawing.Color.Transparent
        Me.pnlProgress.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlProgress.Controls.Add(Me.picProgress)
        Me.pnlProgress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlProgress.Location = New System.Drawing.Point(81, 2)
        Me.pnlProgress.Name = "pnlProgress"
        Me.pnlProgress.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.pnlProgress.Size = New System.Drawing.Size(80, 84)
        Me.pnlProgress.TabIndex = 0
        'btnCurrentUserLogout
        Me.btnCurrentUserLogout.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCurrentUserLogout.Location = New System.Drawing.Point(180, 0)
        Me.btnCurrentUserLogout.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.btnCurrentUserLogout.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnCurrentUserLogout.Name = "btnCurrentUserLogout"
        Me.btnCurrentUserLogout.Size = New System.Drawing.Size(60, 25)
        Me.btnCurrentUserLogout.TabIndex = 0
        Me.btnCurrentUserLogout.Text = "Logout"
        'pnlElapsedTime
        Me.pnlElapsedTime.Controls.Add(Me.pnlElapsedTimeOuter)
        Me.pnlElapsedTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlElapsedTime.Location = New System.Drawing.Point(0, 0)
        Me.pnlElapsedTime.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlElapsedTime.Name = "pnlElapsedTime"
        Me.pnlElapsedTime.Size = New System.Drawing.Size(93, 93)
        Me.pnlElapsedTime.TabIndex = 1
        'pnlCurrentUserEditor
        Me.pnlCurrentUserEditor.Controls.Add(Me.tlgrfCurrentUserEditor)
        Me.pnlCurrentUserEditor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCurrentUserEditor.Location = New System.Drawing.Point(3, 3)
        Me.pnlCurrentUserEditor.Name = "pnlCurrentUserEditor"
        Me.pnlCurrentUserEditor.Size = New System.Drawing.Size(480, 62)
        Me.pnlCurrentUserEditor.TabIndex = 0
        'tlgrfCurrentUserEditor
        Me.tlgrfCurrentUserEditor.ColumnCount = 4
        Me.tlgrfCurrentUserEditor.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlgrfCurrentUserEditor.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.tlgrfCurrentUserEditor.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 283.0!))
        Me.tlgrfCurrentUserEditor.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlgrfCurrentUserEditor.Controls.Add(Me.pnlCurrentUserPermissions, 3, 1)
        Me.tlgrfCurrentUserEditor.Controls.Add(Me.pnlCurrentUserFlags, 0, 1)
        Me.tlgrfCurrentUserEditor.Controls.Add(Me.pnlCurrentUserLDAPInfo, 0, 0)
        Me.tlgrfCurrentUserEditor.Controls.Add(Me.pnlLoginOuter, 2, 0)
        Me.tlgrfCurrentUserEditor.Controls.Add(Me.pnlElapsedTime, 1, 0)
        Me.tlgrfCurrentUserEditor.Controls.Add(Me.pnlCurrentUserDetails, 3, 0)
        Me.tlgrfCurrentUserEditor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlgrfCurrentUserEditor.Location = New System.Drawing.Point(0, 0)
        Me.tlgrfCurrentUserEditor.Name = "tlgrfCurrentUserEditor"
        Me.tlgrfCurrentUserEditor.RowCount = 2
        Me.tlgrfCurrentUserEditor.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlgrfCurrentUserEditor.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlgrfCurrentUserEditor.Size = New System.Drawing.Size(480, 62)
        Me.tlgrfCurrentUserEditor.TabIndex = 0
        'pnlCurrentUserFlags
        Me.pnlCurrentUserFlags.BackColor = System.Drawing.Color.Black
        Me.pnlCurrentUserFlags.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlCurrentUserFlags.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCurrentUserFlags.Location = New System.Drawing.Point(0, 31)
        Me.pnlCurrentUserFlags.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlCurrentUserFlags.Name = "pnlCurrentUserFlags"
        Me.pnlCurrentUserFlags.Size = New System.Drawing.Size(90, 31)
        Me.pnlCurrentUserFlags.TabIndex = 4
        'pnlCurrentUserLDAPInfo
        Me.pnlCurrentUserLDAPInfo.BackColor = System.Drawing.Color.Transparent
        Me.pnlCurrentUserLDAPInfo.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlCurrentUserLDAPInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlCurrentUserLDAPInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCurrentUserLDAPInfo.Location = New System.Drawing.Point(6, 6)
        Me.pnlCurrentUserLDAPInfo.Margin = New System.Windows.Forms.Padding(6)
        Me.pnlCurrentUserLDAPInfo.Name = "pnlCurrentUserLDAPInfo"
        Me.pnlCurrentUserLDAPInfo.Size = New System.Drawing.Size(81, 19)
        Me.pnlCurrentUserLDAPInfo.TabIndex = 7
        Me.pnlCurrentUserLDAPInfo.Visible = False
        'pnlLoginOuter
        Me.pnlLoginOuter.BackColor = System.Drawing.Color.Transparent
        Me.pnlLoginOuter.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Metro
        Me.pnlLoginOuter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlLoginOuter.Controls.Add(Me.pnlLoginMiddle)
        Me.pnlLoginOuter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLoginOuter.Location = New System.Drawing.Point(99, 0)
        Me.pnlLoginOuter.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlLoginOuter.Name = "pnlLoginOuter"
        Me.pnlLoginOuter.Size = New System.Drawing.Size(184, 93)
        Me.pnlLoginOuter.TabIndex = 2
        'pnlLoginMiddle
        Me.pnlLoginMiddle.BackColor = System.Drawing.Color.Transparent
        Me.pnlLoginMiddle.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlLoginMiddle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlLoginMiddle.Controls.Add(Me.pnlLoginInner)
        Me.pnlLoginMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLoginMiddle.Location = New System.Drawing.Point(0, 0)
        Me.pnlLoginMiddle.Name = "pnlLoginMiddle"
        Me.pnlLoginMiddle.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlLoginMiddle.Size = New System.Drawing.Size(184, 93)
        Me.pnlLoginMiddle.TabIndex = 0
        'pnlLoginInner
        Me.pnlLoginInner.BackColor = System.Drawing.Color.Transparent
        Me.pnlLoginInner.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlLoginInner.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlLoginInner.Controls.Add(Me.pnlLoginHelper)
        Me.pnlLoginInner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLoginInner.Location = New System.Drawing.Point(1, 1)
        Me.pnlLoginInner.Name = "pnlLoginInner"
        Me.pnlLoginInner.Size = New System.Drawing.Size(182, 91)
        Me.pnlLoginInner.TabIndex = 0
        'pnlLoginHelper
        Me.pnlLoginHelper.BackColor = System.Drawing.Color.Transparent
        Me.pnlLoginHelper.BackgroundImage = Global.GalaxyTrack.AIM.LabelPrinter.My.Resources.Resources.BTN_Rounded_Medium
        Me.pnlLoginHelper.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlLoginHelper.Controls.Add(Me.tlgrfLogin)
        Me.pnlLoginHelper.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLoginHelper.Location = New System.Drawing.Point(0, 0)
        Me.pnlLoginHelper.Name = "pnlLoginHelper"
        Me.pnlLoginHelper.Size = New System.Drawing.Size(182, 91)
        Me.pnlLoginHelper.TabIndex = 0
        'tlgrfLogin
        Me.tlgrfLogin.ColumnCount = 2
        Me.tlgrfLogin.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlgrfLogin.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.tlgrfLogin.Controls.Add(Me.btnCurrentUserCancel, 2, 0)
        Me.tlgrfLogin.Controls.Add(Me.btnCurrentUserLogout, 2, 0)
        Me.tlgrfLogin.Controls.Add(Me.btnCurrentUserEdit, 2, 0)
        Me.tlgrfLogin.Controls.Add(Me.ltbxLogin, 0, 0)
        Me.tlgrfLogin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlgrfLogin.Location = New System.Drawing.Point(0, 0)
        Me.tlgrfLogin.Name = "tlgrfLogin"
        Me.tlgrfLogin.Padding = New System.Windows.Forms.Padding(1)
        Me.tlgrfLogin.RowCount = 1
        Me.tlgrfLogin.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlgrfLogin.Size = New System.Drawing.Size(182, 91)
        Me.tlgrfLogin.TabIndex = 0
        'ltbxLogin
        Me.ltbxLogin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ltbxLogin.Location = New System.Drawing.Point(4, 4)
        Me.ltbxLogin.Name = "ltbxLogin"
        Me.ltbxLogin.Size = New System.Drawing.Size(172, 83)
        Me.ltbxLogin.TabIndex = 0
        'mnuTop
        Me.mnuTop.BackColor = System.Drawing.Color.Gainsboro
        Me.mnuTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTopTools, Me.mnuTopHelp, Me.msiMain})
        Me.mnuTop.Location = New System.Drawing.Point(0, 0)
        Me.mnuTop.Name = "mnuTop"
        Me.mnuTop.Size = New System.Drawing.Size(1012, 24)
        Me.mnuTop.TabIndex = 0
        Me.mnuTop.Text = "mnuTop"
        'mnuTopTools
        Me.mnuTopTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTopToolsCurrentUserInfo, Me.mnuTopToolsCurrentUserLogin, Me.mnuTopToolsCurrentUserLogout, Me.mnuTopToolsCurrentUserSettings})
        Me.mnuTopTools.Name = "mnuTopTools"
        Me.mnuTopTools.Size = New System.Drawing.Size(52, 20)
        Me.mnuTopTools.Text = "Tools"
        'mnuTopToolsCurrentUserInfo
        Me.mnuTopToolsCurrentUserInfo.Name = "mnuTopToolsCurrentUserInfo"
        Me.mnuTopToolsCurrentUserInfo.Size = New System.Drawing.Size(189, 22)
        Me.mnuTopToolsCurrentUserInfo.Text = "[Sessions Misti]"
        'mnuTopToolsCurrentUserLogin
        Me.mnuTopToolsCurrentUserLogin.Name = "mnuTopToolsCurrentUserLogin"
        Me.mnuTopToolsCurrentUserLogin.Size = New System.Drawing.Size(189, 22)
        Me.mnuTopToolsCurrentUserLogin.Text = "[Sessione Aperta]"
        'mnuTopToolsCurrentUserLogout
        Me.mnuTopToolsCurrentUserLogout.Name = "mnuTopToolsCurrentUserLogout"
        Me.mnuTopToolsCurrentUserLogout.Size = New System.Drawing.Size(189, 22)
        Me.mnuTopToolsCurrentUserLogout.Text = "[Sessione Chiusa]"
        'mnuTopToolsCurrentUserSettings
        Me.mnuTopToolsCurrentUserSettings.Name = "mnuTopToolsCurrentUserSettings"
        Me.mnuTopToolsCurrentUserSettings.Size = New System.Drawing.Size(189, 22)
        Me.mnuTopToolsCurrentUserSettings.Text = "[Avanzato]"
        'mnuTopHelp
        Me.mnuTopHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTopHelpOnline, Me.mnuTopHelpAbout})
        Me.mnuTopHelp.Name = "mnuTopHelp"
        Me.mnuTopHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuTopHelp.Text = "Help"
        'mnuTopHelpOnline
        Me.mnuTopHelpOnline.Name = "mnuTopHelpOnline"
        Me.mnuTopHelpOnline.Size = New System.Drawing.Size(204, 22)
        Me.mnuTopHelpOnline.Text = "[Aiuto Programma]"
        'mnuTopHelpAbout
        Me.mnuTopHelpAbout.Name = "mnuTopHelpAbout"
        Me.mnuTopHelpAbout.Size = New System.Drawing.Size(204, 22)
        Me.mnuTopHelpAbout.Text = "[Informazioni sul Sistema]"
        'msiMain
        Me.msiMain.Name = "msiMain"
        Me.msiMain.Size = New System.Drawing.Size(12, 20)
        'ilIcons
        Me.ilIcons.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilIcons.ImageSize = New System.Drawing.Size(32, 32)
        Me.ilIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.ilIcons.Images.Add(System.Drawing.SystemIcons.Information.ToBitmap())
        Me.ilIcons.Images.Add(System.Drawing.SystemIcons.Error.ToBitmap())
        Me.ilIcons.Images.Add(System.Drawing.SystemIcons.Warning.ToBitmap())
        Me.ilIcons.Images.Add(System.Drawing.SystemIcons.Question.ToBitmap())
        'ppLoading
        Me.ppLoading.Location = New System.Drawing.Point(383, 331)
        Me.ppLoading.Name = "ppLoading"
        Me.ppLoading.Size = New System.Drawing.Size(246, 66)
        Me.ppLoading.TabIndex = 2
        Me.ppLoading.Visible = False
        'Panel2
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.txtPartNumber)
        Me.Panel2.Controls.Add(Me.lblPrintItemDescription)
        Me.Panel2.Controls.Add(Me.lblPartDescription)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.txtQty)
        Me.Panel2.Controls.Add(Me.btnPrintStart)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(489, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(478, 230)
        Me.Panel2.TabIndex = 1
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(10, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Part Number"
        'txtPartNumber
        Me.txtPartNumber.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.txtPartNumber.Location = New System.Drawing.Point(10, 30)
        Me.txtPartNumber.Name = "txtPartNumber"
        Me.txtPartNumber.Size = New System.Drawing.Size(300, 32)
        Me.txtPartNumber.TabIndex = 1
        'lblPrintItemDescription
        Me.lblPrintItemDescription.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblPrintItemDescription.Location = New System.Drawing.Point(10, 68)
        Me.lblPrintItemDescription.Name = "lblPrintItemDescription"
        Me.lblPrintItemDescription.Size = New System.Drawing.Size(410, 20)
        Me.lblPrintItemDescription.TabIndex = 2
        Me.lblPrintItemDescription.Text = ""
        'lblPartDescription
        Me.lblPartDescription.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblPartDescription.Location = New System.Drawing.Point(10, 90)
        Me.lblPartDescription.Name = "lblPartDescription"
        Me.lblPartDescription.Size = New System.Drawing.Size(410, 20)
        Me.lblPartDescription.TabIndex = 3
        Me.lblPartDescription.Text = ""
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label2.Location = New System.Drawing.Point(10, 118)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 19)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Quantity"
        'txtQty
        Me.txtQty.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.txtQty.Location = New System.Drawing.Point(10, 140)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(120, 32)
        Me.txtQty.TabIndex = 5
        'btnPrintStart
        Me.btnPrintStart.Enabled = False
        Me.btnPrintStart.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnPrintStart.Location = New System.Drawing.Point(300, 180)
        Me.btnPrintStart.Name = "btnPrintStart"
        Me.btnPrintStart.Size = New System.Drawing.Size(120, 40)
        Me.btnPrintStart.TabIndex = 6
        Me.btnPrintStart.Text = "Print"
        'pnlPrintStatus
        Me.pnlPrintStatus.Controls.Add(Me.lblPrintingLabels)
        Me.pnlPrintStatus.Controls.Add(Me.ProgressBarControl1)
        Me.pnlPrintStatus.Controls.Add(Me.Label5)
        Me.pnlPrintStatus.Controls.Add(Me.lblLastTagPrinted)
        Me.pnlPrintStatus.Controls.Add(Me.btnPrintPause)
        Me.pnlPrintStatus.Controls.Add(Me.btnPrintCancel)
        Me.pnlPrintStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPrintStatus.Enabled = False
        Me.pnlPrintStatus.Location = New System.Drawing.Point(489, 239)
        Me.pnlPrintStatus.Name = "pnlPrintStatus"
        Me.pnlPrintStatus.Size = New System.Drawing.Size(478, 134)
        Me.pnlPrintStatus.TabIndex = 2
        'lblPrintingLabels
        Me.lblPrintingLabels.AutoSize = True
        Me.lblPrintingLabels.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lblPrintingLabels.Location = New System.Drawing.Point(10, 8)
        Me.lblPrintingLabels.Name = "lblPrintingLabels"
        Me.lblPrintingLabels.Size = New System.Drawing.Size(128, 19)
        Me.lblPrintingLabels.TabIndex = 0
        Me.lblPrintingLabels.Text = "Quantity to print: 0"
        'ProgressBarControl1
        Me.ProgressBarControl1.Location = New System.Drawing.Point(10, 32)
        Me.ProgressBarControl1.Name = "ProgressBarControl1"
        Me.ProgressBarControl1.Size = New System.Drawing.Size(410, 24)
        Me.ProgressBarControl1.TabIndex = 1
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 66)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Last tag printed:"
        'lblLastTagPrinted
        Me.lblLastTagPrinted.Location = New System.Drawing.Point(105, 66)
        Me.lblLastTagPrinted.Name = "lblLastTagPrinted"
        Me.lblLastTagPrinted.Size = New System.Drawing.Size(315, 13)
        Me.lblLastTagPrinted.TabIndex = 3
        Me.lblLastTagPrinted.Text = ""
        'btnPrintPause
        Me.btnPrintPause.Enabled = False
        Me.btnPrintPause.Location = New System.Drawing.Point(220, 92)
        Me.btnPrintPause.Name = "btnPrintPause"
        Me.btnPrintPause.Size = New System.Drawing.Size(95, 30)
        Me.btnPrintPause.TabIndex = 4
        Me.btnPrintPause.Text = "Pause"
        'btnPrintCancel
        Me.btnPrintCancel.Enabled = False
        Me.btnPrintCancel.Location = New System.Drawing.Point(325, 92)
        Me.btnPrintCancel.Name = "btnPrintCancel"
        Me.btnPrintCancel.Size = New System.Drawing.Size(95, 30)
        Me.btnPrintCancel.TabIndex = 5
        Me.btnPrintCancel.Text = "Cancel"
        'pnlPrintStatusNotification
        Me.pnlPrintStatusNotification.Controls.Add(Me.lblIcon)
        Me.pnlPrintStatusNotification.Controls.Add(Me.lblPrintStatus)
        Me.pnlPrintStatusNotification.Controls.Add(Me.btnPrintStatusOK)
        Me.pnlPrintStatusNotification.Controls.Add(Me.btnPrintStatusCancel)
        Me.pnlPrintStatusNotification.Controls.Add(Me.btnPrintStatusResume)
        Me.pnlPrintStatusNotification.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPrintStatusNotification.Location = New System.Drawing.Point(489, 379)
        Me.pnlPrintStatusNotification.Name = "pnlPrintStatusNotification"
        Me.pnlPrintStatusNotification.Size = New System.Drawing.Size(478, 104)
        Me.pnlPrintStatusNotification.TabIndex = 3
        Me.pnlPrintStatusNotification.Visible = False
        'lblIcon
        Me.lblIcon.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblIcon.ImageList = Me.ilIcons
        Me.lblIcon.Location = New System.Drawing.Point(10, 8)
        Me.lblIcon.Name = "lblIcon"
        Me.lblIcon.Size = New System.Drawing.Size(48, 48)
        Me.lblIcon.TabIndex = 0
        'lblPrintStatus
        Me.lblPrintStatus.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblPrintStatus.Location = New System.Drawing.Point(64, 8)
        Me.lblPrintStatus.Name = "lblPrintStatus"
        Me.lblPrintStatus.Size = New System.Drawing.Size(366, 48)
        Me.lblPrintStatus.TabIndex = 1
        Me.lblPrintStatus.Text = ""
        Me.lblPrintStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'btnPrintStatusOK
        Me.btnPrintStatusOK.Location = New System.Drawing.Point(190, 66)
        Me.btnPrintStatusOK.Name = "btnPrintStatusOK"
        Me.btnPrintStatusOK.Size = New System.Drawing.Size(75, 28)
        Me.btnPrintStatusOK.TabIndex = 2
        Me.btnPrintStatusOK.Text = "OK"
        'btnPrintStatusCancel
        Me.btnPrintStatusCancel.Location = New System.Drawing.Point(270, 66)
        Me.btnPrintStatusCancel.Name = "btnPrintStatusCancel"
        Me.btnPrintStatusCancel.Size = New System.Drawing.Size(75, 28)
        Me.btnPrintStatusCancel.TabIndex = 3
        Me.btnPrintStatusCancel.Text = "Cancel"
        'btnPrintStatusResume
        Me.btnPrintStatusResume.Location = New System.Drawing.Point(350, 66)
        Me.btnPrintStatusResume.Name = "btnPrintStatusResume"
        Me.btnPrintStatusResume.Size = New System.Drawing.Size(75, 28)
        Me.btnPrintStatusResume.TabIndex = 4
        Me.btnPrintStatusResume.Text = "Resume"
        'TableLayoutPanel1
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblCoreStatus, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPrinterStatus, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblBarcodeStatus, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblVersion, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(489, 489)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(478, 94)
        Me.TableLayoutPanel1.TabIndex = 4
        'lblCoreStatus
        Me.lblCoreStatus.AutoSize = True
        Me.lblCoreStatus.Location = New System.Drawing.Point(3, 3)
        Me.lblCoreStatus.Margin = New System.Windows.Forms.Padding(3)
        Me.lblCoreStatus.Name = "lblCoreStatus"
        Me.lblCoreStatus.Size = New System.Drawing.Size(85, 13)
        Me.lblCoreStatus.TabIndex = 0
        Me.lblCoreStatus.Text = "Host connection:"
        'lblPrinterStatus
        Me.lblPrinterStatus.AutoSize = True
        Me.lblPrinterStatus.Location = New System.Drawing.Point(3, 22)
        Me.lblPrinterStatus.Margin = New System.Windows.Forms.Padding(3)
        Me.lblPrinterStatus.Name = "lblPrinterStatus"
        Me.lblPrinterStatus.Size = New System.Drawing.Size(96, 13)
        Me.lblPrinterStatus.TabIndex = 1
        Me.lblPrinterStatus.Text = "Printer connection:"
        'lblBarcodeStatus
        Me.lblBarcodeStatus.AutoSize = True
        Me.lblBarcodeStatus.Location = New System.Drawing.Point(3, 41)
        Me.lblBarcodeStatus.Margin = New System.Windows.Forms.Padding(3)
        Me.lblBarcodeStatus.Name = "lblBarcodeStatus"
        Me.lblBarcodeStatus.Size = New System.Drawing.Size(141, 13)
        Me.lblBarcodeStatus.TabIndex = 2
        Me.lblBarcodeStatus.Text = "Scanning engine connection:"
        'lblVersion
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Location = New System.Drawing.Point(3, 60)
        Me.lblVersion.Margin = New System.Windows.Forms.Padding(3)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(42, 13)
        Me.lblVersion.TabIndex = 3
        Me.lblVersion.Text = "Version"
        'btnMenu
        Me.btnMenu.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnMenu.Location = New System.Drawing.Point(0, 0)
        Me.btnMenu.Name = "btnMenu"
        Me.btnMenu.Size = New System.Drawing.Size(75, 25)
        Me.btnMenu.TabIndex = 0
        Me.btnMenu.Text = "Menu"
        Me.btnMenu.UseVisualStyleBackColor = True
        'cmsMenu
        Me.cmsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptions, Me.mnuSep1, Me.mnuExit})
        Me.cmsMenu.Name = "cmsMenu"
        Me.cmsMenu.Size = New System.Drawing.Size(126, 54)
        'mnuOptions
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(125, 22)
        Me.mnuOptions.Text = "Options..."
        'mnuSep1
        Me.mnuSep1.Name = "mnuSep1"
        Me.mnuSep1.Size = New System.Drawing.Size(122, 6)
        'mnuExit
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(125, 22)
        Me.mnuExit.Text = "Exit"
        'frmMain
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1012, 729)
        Me.Controls.Add(Me.ppLoading)
        Me.Controls.Add(Me.tlgrfMain)
        Me.Controls.Add(Me.mnuTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(850, 600)
        Me.Name = "frmMain"
        Me.Text = "AIM Label Printing"
        Me.pnlCurrentUserPermissions.ResumeLayout(False)
        Me.pnlCurrentUserPermissions.PerformLayout()
        Me.pnlElapsedTimeOuter.ResumeLayout(False)
        Me.pnlElapsedTimeMiddle.ResumeLayout(False)
        Me.pnlElapsedTimeInner.ResumeLayout(False)
        Me.pnlElapsedTimeInner.PerformLayout()
        Me.tlgrfMain.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlContainer.ResumeLayout(False)
        Me.tlgrfScreenContainer.ResumeLayout(False)
        Me.tlgrfCell.ResumeLayout(False)
        Me.pnlControls.ResumeLayout(False)
        Me.pnlControls.PerformLayout()
        Me.pnlLabelSpecificationOuter.ResumeLayout(False)
        Me.pnlLabelSpecificationMiddle.ResumeLayout(False)
        Me.pnlLabelSpecificationInner.ResumeLayout(False)
        CType(Me.pbLabelSpecification, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTransactionIDOuter.ResumeLayout(False)
        Me.pnlTransactionIDMiddle.ResumeLayout(False)
        Me.pnlTransactionIDInner.ResumeLayout(False)
        CType(Me.pbTransactionID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTransactionID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlUnitOfMeasureOuter.ResumeLayout(False)
        Me.pnlUnitOfMeasureMiddle.ResumeLayout(False)
        Me.pnlUnitOfMeasureInner.ResumeLayout(False)
        CType(Me.pbUnitOfMeasure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPackUnitOfMeasure.ResumeLayout(False)
        Me.pnlResultDisplayOuter.ResumeLayout(False)
        Me.pnlResultDisplayMiddle.ResumeLayout(False)
        Me.pnlResultDisplayInner.ResumeLayout(False)
        Me.tabResult.ResumeLayout(False)
        Me.tabResultTextual.ResumeLayout(False)
        CType(Me.txtResultTextual.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabResultGraphical.ResumeLayout(False)
        CType(Me.pbResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlQuantitySpecificationOuter.ResumeLayout(False)
        Me.pnlQuantitySpecificationMiddle.ResumeLayout(False)
        Me.pnlQuantitySpecificationInner.ResumeLayout(False)
        Me.pnlQuantitySpecificationHelper.ResumeLayout(False)
        Me.tlgrfQuantitySpecification.ResumeLayout(False)
        CType(Me.lbxPart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlEmployeeSelectorOuter.ResumeLayout(False)
        Me.pnlEmployeeSelectorMiddle.ResumeLayout(False)
        Me.pnlEmployeeSelectorInner.ResumeLayout(False)
        Me.pnlEmployeeSelectorHelper.ResumeLayout(False)
        Me.tlgrfEmployeeSelector.ResumeLayout(False)
        CType(Me.pbProcessSpecification, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProgress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCurrentUserDetails.ResumeLayout(False)
        Me.pnlCurrentUserDetails.PerformLayout()
        Me.pnlProgress.ResumeLayout(False)
        Me.pnlElapsedTime.ResumeLayout(False)
        Me.pnlCurrentUserEditor.ResumeLayout(False)
        Me.tlgrfCurrentUserEditor.ResumeLayout(False)
        Me.pnlLoginOuter.ResumeLayout(False)
        Me.pnlLoginMiddle.ResumeLayout(False)
        Me.pnlLoginInner.ResumeLayout(False)
        Me.pnlLoginHelper.ResumeLayout(False)
        Me.tlgrfLogin.ResumeLayout(False)
        Me.mnuTop.ResumeLayout(False)
        Me.mnuTop.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pnlPrintStatus.ResumeLayout(False)
        Me.pnlPrintStatus.PerformLayout()
        Me.pnlPrintStatusNotification.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.cmsMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tmrProgress As System.Windows.Forms.Timer
    Friend WithEvents imgOperations As System.Windows.Forms.ImageList
    Friend WithEvents pnlCurrentUserPermissions As System.Windows.Forms.Panel
    Friend WithEvents btnRegisterNotification As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblCurrentUserPermissions As System.Windows.Forms.Label
    Friend WithEvents btnCurrentUserEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pnlElapsedTimeOuter As System.Windows.Forms.Panel
    Friend WithEvents pnlElapsedTimeMiddle As System.Windows.Forms.Panel
    Friend WithEvents pnlElapsedTimeInner As System.Windows.Forms.Panel
    Friend WithEvents lblElapsedTime As System.Windows.Forms.Label
    Friend WithEvents tmrSync As System.Windows.Forms.Timer
    Friend WithEvents tmrPoll As System.Windows.Forms.Timer
    Friend WithEvents tlgrfMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents pnlContainer As System.Windows.Forms.Panel
    Friend WithEvents tlgrfScreenContainer As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tmrClock As System.Windows.Forms.Timer
    Friend WithEvents tmrHeartbeat As System.Windows.Forms.Timer
    Friend WithEvents bwCurrentStateSetEndorsement As System.ComponentModel.BackgroundWorker
    Friend WithEvents tlgrfCell As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlControls As System.Windows.Forms.Panel
    Friend WithEvents btnPrinterOpenDialog As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSkipChangePrinter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pnlLabelSpecificationOuter As System.Windows.Forms.Panel
    Friend WithEvents pnlLabelSpecificationMiddle As System.Windows.Forms.Panel
    Friend WithEvents pnlLabelSpecificationInner As System.Windows.Forms.Panel
    Friend WithEvents pbLabelSpecification As System.Windows.Forms.PictureBox
    Friend WithEvents lblLabelSpecification As System.Windows.Forms.Label
    Friend WithEvents lblTransactionID As System.Windows.Forms.Label
    Friend WithEvents pnlTransactionIDOuter As System.Windows.Forms.Panel
    Friend WithEvents pnlTransactionIDMiddle As System.Windows.Forms.Panel
    Friend WithEvents pnlTransactionIDInner As System.Windows.Forms.Panel
    Friend WithEvents pbTransactionID As System.Windows.Forms.PictureBox
    Friend WithEvents txtTransactionID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents pnlUnitOfMeasureOuter As System.Windows.Forms.Panel
    Friend WithEvents pnlUnitOfMeasureMiddle As System.Windows.Forms.Panel
    Friend WithEvents pnlUnitOfMeasureInner As System.Windows.Forms.Panel
    Friend WithEvents pbUnitOfMeasure As System.Windows.Forms.PictureBox
    Friend WithEvents pnlPackUnitOfMeasure As System.Windows.Forms.Panel
    Friend WithEvents lblUnitOfMeasure As System.Windows.Forms.Label
    Friend WithEvents pnlResultDisplayOuter As System.Windows.Forms.Panel
    Friend WithEvents pnlResultDisplayMiddle As System.Windows.Forms.Panel
    Friend WithEvents pnlResultDisplayInner As System.Windows.Forms.Panel
    Friend WithEvents tabResult As System.Windows.Forms.TabControl
    Friend WithEvents tabResultTextual As System.Windows.Forms.TabPage
    Friend WithEvents txtResultTextual As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents tabResultGraphical As System.Windows.Forms.TabPage
    Friend WithEvents pbResult As System.Windows.Forms.PictureBox
    Friend WithEvents lblResult As System.Windows.Forms.Label
    Friend WithEvents pnlQuantitySpecificationOuter As System.Windows.Forms.Panel
    Friend WithEvents pnlQuantitySpecificationMiddle As System.Windows.Forms.Panel
    Friend WithEvents pnlQuantitySpecificationInner As System.Windows.Forms.Panel
    Friend WithEvents pnlQuantitySpecificationHelper As System.Windows.Forms.Panel
    Friend WithEvents tlgrfQuantitySpecification As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ltbxQuantity As GalaxyTrack.AIM.LabelPrinter.NtxLabeledTextBox
    Friend WithEvents lbxPart As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents pnlEmployeeSelectorOuter As System.Windows.Forms.Panel
    Friend WithEvents pnlEmployeeSelectorMiddle As System.Windows.Forms.Panel
    Friend WithEvents pnlEmployeeSelectorInner As System.Windows.Forms.Panel
    Friend WithEvents pnlEmployeeSelectorHelper As System.Windows.Forms.Panel
    Friend WithEvents tlgrfEmployeeSelector As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ltbxEPCISEmployeeID As GalaxyTrack.AIM.LabelPrinter.NtxLabeledTextBox
    Friend WithEvents btnPrinterCloseDialog As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pbProcessSpecification As System.Windows.Forms.PictureBox
    Friend WithEvents ttMain As System.Windows.Forms.ToolTip
    Friend WithEvents picProgress As System.Windows.Forms.PictureBox
    Friend WithEvents btnCurrentUserCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pnlCurrentUserDetails As System.Windows.Forms.Panel
    Friend WithEvents lblCurrentUserDetails As System.Windows.Forms.Label
    Friend WithEvents pnlProgress As System.Windows.Forms.Panel
    Friend WithEvents btnCurrentUserLogout As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pnlElapsedTime As System.Windows.Forms.Panel
    Friend WithEvents pnlCurrentUserEditor As System.Windows.Forms.Panel
    Friend WithEvents tlgrfCurrentUserEditor As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlCurrentUserFlags As System.Windows.Forms.Panel
    Friend WithEvents pnlCurrentUserLDAPInfo As System.Windows.Forms.Panel
    Friend WithEvents pnlLoginOuter As System.Windows.Forms.Panel
    Friend WithEvents pnlLoginMiddle As System.Windows.Forms.Panel
    Friend WithEvents pnlLoginInner As System.Windows.Forms.Panel
    Friend WithEvents pnlLoginHelper As System.Windows.Forms.Panel
    Friend WithEvents tlgrfLogin As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ltbxLogin As GalaxyTrack.AIM.LabelPrinter.NtxLabeledTextBox
    Friend WithEvents mnuTop As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuTopTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTopToolsCurrentUserInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTopToolsCurrentUserLogin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTopToolsCurrentUserLogout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTopToolsCurrentUserSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTopHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTopHelpOnline As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTopHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msiMain As System.Windows.Forms.ToolStripMenuItem

End Class
