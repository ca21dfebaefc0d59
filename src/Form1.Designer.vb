Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Contacts", 0, 0)
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Messages", 17, 17)
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Create SMS", 19, 19)
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dynamic SMS", 22, 22)
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Devices", 18, 18)
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Reports", 20, 12)
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Retry Failed", 13, 13)
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Outbox", 23, 23)
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Exit", 7, 7)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.tsAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsDelete = New System.Windows.Forms.ToolStripButton()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Contact = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Mobile = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Group = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Customfield1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Customfield2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Customfield3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Customfield4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.tsGROUP = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tsgEDIT = New System.Windows.Forms.ToolStripButton()
        Me.tsgDELETE = New System.Windows.Forms.ToolStripButton()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.tmrLVScroll = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanelMass = New System.Windows.Forms.TableLayoutPanel()
        Me.statusStrip = New System.Windows.Forms.StatusStrip()
        Me.statUslabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.statusPbar = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsConnectStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.pnlShortSMS = New System.Windows.Forms.Panel()
        Me.TblLayoutShortSMS = New System.Windows.Forms.TableLayoutPanel()
        Me.lvwStatus = New System.Windows.Forms.ListView()
        Me.clmSr = New System.Windows.Forms.ColumnHeader()
        Me.clmMobileno = New System.Windows.Forms.ColumnHeader()
        Me.clmStatus = New System.Windows.Forms.ColumnHeader()
        Me.ToolStrip8 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel9 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbtnFlash = New System.Windows.Forms.ToolStripButton()
        Me.tsBtnOutbox = New System.Windows.Forms.ToolStripButton()
        Me.tsBtnSign = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnAbort = New System.Windows.Forms.ToolStripButton()
        Me.tsddbtnMsgTemplate = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsbtnsendOutbox = New System.Windows.Forms.ToolStripButton()
        Me.txtSMSText = New System.Windows.Forms.TextBox()
        Me.tsShorSMSh2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel()
        Me.tsShortSMSChar = New System.Windows.Forms.ToolStripLabel()
        Me.tsShortSMSOptions = New System.Windows.Forms.ToolStripLabel()
        Me.tsShortSMSFlash = New System.Windows.Forms.ToolStripLabel()
        Me.tsShortSMSSign = New System.Windows.Forms.ToolStripLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnGroups = New System.Windows.Forms.Button()
        Me.optNumbers = New System.Windows.Forms.RadioButton()
        Me.optGroups = New System.Windows.Forms.RadioButton()
        Me.cmbCntGroup = New System.Windows.Forms.ComboBox()
        Me.txtSMSRecipients = New System.Windows.Forms.TextBox()
        Me.pnlDynamicSMS = New System.Windows.Forms.Panel()
        Me.splitCntDynamiSMS = New System.Windows.Forms.SplitContainer()
        Me.lvXls = New System.Windows.Forms.ListView()
        Me.chkPreview = New System.Windows.Forms.CheckBox()
        Me.txtDynamicMsgPrev = New System.Windows.Forms.TextBox()
        Me.txtDynamicMsg = New System.Windows.Forms.TextBox()
        Me.cmbColumns = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtERow = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtSRow = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ListView4 = New System.Windows.Forms.ListView()
        Me.tsDynamicSMS = New System.Windows.Forms.ToolStrip()
        Me.tslblDynamicSMS = New System.Windows.Forms.ToolStripLabel()
        Me.tsbtnBrowse = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnSendDynamic = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnAbortDynamic = New System.Windows.Forms.ToolStripButton()
        Me.tsddbDyMsgTemp = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsbtndySendOutbox = New System.Windows.Forms.ToolStripButton()
        Me.pnlReports = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmbFilterby = New System.Windows.Forms.ComboBox()
        Me.dtpTo = New System.Windows.Forms.DateTimePicker()
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.lv1 = New System.Windows.Forms.ListView()
        Me.clmSno = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmDate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmRecepient = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmMessage = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmsentStatus = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmGroup = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmRno = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.lblOptions = New System.Windows.Forms.Label()
        Me.lblCharacters = New System.Windows.Forms.Label()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnRptsubmit = New System.Windows.Forms.Button()
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel10 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbtnRptExport = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnRptDelete = New System.Windows.Forms.ToolStripButton()
        Me.pnlOutbox = New System.Windows.Forms.Panel()
        Me.splitCntOutbox = New System.Windows.Forms.SplitContainer()
        Me.LstOutbox = New System.Windows.Forms.ListView()
        Me.clmOutboxMobileno = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmOutboxMessage = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmOutboxSentdate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmCate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmOutboxStatus = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmOutboxRno = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tsOutbox = New System.Windows.Forms.ToolStrip()
        Me.tslblOutbox = New System.Windows.Forms.ToolStripLabel()
        Me.tsBtnForward = New System.Windows.Forms.ToolStripButton()
        Me.tsBtnDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnOutAbort = New System.Windows.Forms.ToolStripButton()
        Me.txtOutbox = New System.Windows.Forms.TextBox()
        Me.tsOutboxSub = New System.Windows.Forms.ToolStrip()
        Me.tsTo = New System.Windows.Forms.ToolStripLabel()
        Me.tsCharacters = New System.Windows.Forms.ToolStripLabel()
        Me.tsOptions = New System.Windows.Forms.ToolStripLabel()
        Me.pnlRetryFailed = New System.Windows.Forms.Panel()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.lvR = New System.Windows.Forms.ListView()
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txtRetryMessage = New System.Windows.Forms.TextBox()
        Me.lblRetryOptions = New System.Windows.Forms.Label()
        Me.lblRetryCharacters = New System.Windows.Forms.Label()
        Me.lblRetryTo = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.tsRetryFailed = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel11 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbtnRsendNew = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnRabort = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnDelmsg = New System.Windows.Forms.ToolStripButton()
        Me.pnlDevices = New System.Windows.Forms.Panel()
        Me.txtPINCode = New System.Windows.Forms.TextBox()
        Me.label13 = New System.Windows.Forms.Label()
        Me.grpDevice = New System.Windows.Forms.GroupBox()
        Me.txtSMSCNumber = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtOwnNumber = New System.Windows.Forms.TextBox()
        Me.label26 = New System.Windows.Forms.Label()
        Me.txtSIMResetTime = New System.Windows.Forms.TextBox()
        Me.txtSIMSent = New System.Windows.Forms.TextBox()
        Me.label21 = New System.Windows.Forms.Label()
        Me.txtManufacture = New System.Windows.Forms.TextBox()
        Me.label15 = New System.Windows.Forms.Label()
        Me.label16 = New System.Windows.Forms.Label()
        Me.txtModel = New System.Windows.Forms.TextBox()
        Me.label33 = New System.Windows.Forms.Label()
        Me.label17 = New System.Windows.Forms.Label()
        Me.label18 = New System.Windows.Forms.Label()
        Me.txtNetwork = New System.Windows.Forms.TextBox()
        Me.txtIMSI = New System.Windows.Forms.TextBox()
        Me.txtIMEI = New System.Windows.Forms.TextBox()
        Me.txtSignal = New System.Windows.Forms.TextBox()
        Me.txtBattery = New System.Windows.Forms.TextBox()
        Me.label19 = New System.Windows.Forms.Label()
        Me.label20 = New System.Windows.Forms.Label()
        Me.txtFirmware = New System.Windows.Forms.TextBox()
        Me.label22 = New System.Windows.Forms.Label()
        Me.txtTime = New System.Windows.Forms.TextBox()
        Me.label23 = New System.Windows.Forms.Label()
        Me.btnDisconnect = New System.Windows.Forms.Button()
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.cmbBaudrate = New System.Windows.Forms.ComboBox()
        Me.cmbProtocol = New System.Windows.Forms.ComboBox()
        Me.cmbPort = New System.Windows.Forms.ComboBox()
        Me.ToolStrip7 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel8 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.pnlContacts = New System.Windows.Forms.Panel()
        Me.TblLayoutContacts = New System.Windows.Forms.TableLayoutPanel()
        Me.lstCntGrp = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.tsCntAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsCntEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsCntDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.tsCntGrpEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsCntGrpDelete = New System.Windows.Forms.ToolStripButton()
        Me.lstCnt = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.pnlImpContacts = New System.Windows.Forms.Panel()
        Me.lstImpContacts = New System.Windows.Forms.ListView()
        Me.pnlMessages = New System.Windows.Forms.Panel()
        Me.tablayoutPnlMessages = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.tsMsgAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsMsgEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsMsgDelete = New System.Windows.Forms.ToolStripButton()
        Me.lstMsgGrp = New System.Windows.Forms.ListView()
        Me.clmGroups = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmTemplates = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.tsMsgGrpAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsMsgGrpEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsMsgGrpDelete = New System.Windows.Forms.ToolStripButton()
        Me.lstMsg = New System.Windows.Forms.ListView()
        Me.Templates = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportContactsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportContactsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContactsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MessagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComposeSMSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DynamicSMSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DevicesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RetryFailedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OutboxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoResponseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScheduleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SignatureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeviceSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductHomepageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutDrariTo2012ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsHeader = New System.Windows.Forms.ToolStrip()
        Me.tslblSignal = New System.Windows.Forms.ToolStripLabel()
        Me.timerSignal = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.tsGROUP.SuspendLayout()
        Me.TableLayoutPanelMass.SuspendLayout()
        Me.statusStrip.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.pnlShortSMS.SuspendLayout()
        Me.TblLayoutShortSMS.SuspendLayout()
        Me.ToolStrip8.SuspendLayout()
        Me.tsShorSMSh2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlDynamicSMS.SuspendLayout()
        Me.splitCntDynamiSMS.Panel1.SuspendLayout()
        Me.splitCntDynamiSMS.Panel2.SuspendLayout()
        Me.splitCntDynamiSMS.SuspendLayout()
        Me.tsDynamicSMS.SuspendLayout()
        Me.pnlReports.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.ToolStrip6.SuspendLayout()
        Me.pnlOutbox.SuspendLayout()
        Me.splitCntOutbox.Panel1.SuspendLayout()
        Me.splitCntOutbox.Panel2.SuspendLayout()
        Me.splitCntOutbox.SuspendLayout()
        Me.tsOutbox.SuspendLayout()
        Me.tsOutboxSub.SuspendLayout()
        Me.pnlRetryFailed.SuspendLayout()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.tsRetryFailed.SuspendLayout()
        Me.pnlDevices.SuspendLayout()
        Me.grpDevice.SuspendLayout()
        Me.ToolStrip7.SuspendLayout()
        Me.pnlContacts.SuspendLayout()
        Me.TblLayoutContacts.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.pnlImpContacts.SuspendLayout()
        Me.pnlMessages.SuspendLayout()
        Me.tablayoutPnlMessages.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.tsHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Fuchsia
        Me.ImageList1.Images.SetKeyName(0, "People.bmp")
        Me.ImageList1.Images.SetKeyName(1, "Card file.png")
        Me.ImageList1.Images.SetKeyName(2, "Resources.png")
        Me.ImageList1.Images.SetKeyName(3, "Open card index.png")
        Me.ImageList1.Images.SetKeyName(4, "Cellphone.png")
        Me.ImageList1.Images.SetKeyName(5, "Hint.png")
        Me.ImageList1.Images.SetKeyName(6, "Grid.png")
        Me.ImageList1.Images.SetKeyName(7, "Exit.bmp")
        Me.ImageList1.Images.SetKeyName(8, "Upload.png")
        Me.ImageList1.Images.SetKeyName(9, "Mail.png")
        Me.ImageList1.Images.SetKeyName(10, "Read message.png")
        Me.ImageList1.Images.SetKeyName(11, "Schedule.png")
        Me.ImageList1.Images.SetKeyName(12, "Report.bmp")
        Me.ImageList1.Images.SetKeyName(13, "Cycle.bmp")
        Me.ImageList1.Images.SetKeyName(14, "Customers.png")
        Me.ImageList1.Images.SetKeyName(15, "Refresh.png")
        Me.ImageList1.Images.SetKeyName(16, "Pencil.png")
        Me.ImageList1.Images.SetKeyName(17, "Blue message.png")
        Me.ImageList1.Images.SetKeyName(18, "Mobile phone.bmp")
        Me.ImageList1.Images.SetKeyName(19, "Modify.bmp")
        Me.ImageList1.Images.SetKeyName(20, "Reports.bmp")
        Me.ImageList1.Images.SetKeyName(21, "file_xls_excel.png")
        Me.ImageList1.Images.SetKeyName(22, "RGB.bmp")
        Me.ImageList1.Images.SetKeyName(23, "Places-mail-folder-outbox-icon 32.png")
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer2.Size = New System.Drawing.Size(150, 100)
        Me.SplitContainer2.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 1.796875!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 98.20313!))
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ListView1, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 46)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.tsAdd, Me.tsEdit, Me.tsDelete})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(2, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(144, 29)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(85, 26)
        Me.ToolStripLabel2.Text = "Contacts"
        '
        'tsAdd
        '
        Me.tsAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.tsAdd.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsAdd.Name = "tsAdd"
        Me.tsAdd.Size = New System.Drawing.Size(61, 18)
        Me.tsAdd.Text = "&Add new"
        '
        'tsEdit
        '
        Me.tsEdit.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsEdit.Name = "tsEdit"
        Me.tsEdit.Size = New System.Drawing.Size(32, 18)
        Me.tsEdit.Text = "&Edit"
        '
        'tsDelete
        '
        Me.tsDelete.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsDelete.Name = "tsDelete"
        Me.tsDelete.Size = New System.Drawing.Size(47, 18)
        Me.tsDelete.Text = "&Delete"
        '
        'ListView1
        '
        Me.ListView1.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListView1.AllowDrop = True
        Me.ListView1.BackColor = System.Drawing.SystemColors.Window
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Contact, Me.Mobile, Me.Group, Me.Customfield1, Me.Customfield2, Me.Customfield3, Me.Customfield4})
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(5, 32)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.ShowItemToolTips = True
        Me.ListView1.Size = New System.Drawing.Size(138, 11)
        Me.ListView1.TabIndex = 8
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'Contact
        '
        Me.Contact.Text = "Contact"
        Me.Contact.Width = 224
        '
        'Mobile
        '
        Me.Mobile.Text = "Mobile"
        Me.Mobile.Width = 147
        '
        'Group
        '
        Me.Group.Text = "Group"
        Me.Group.Width = 104
        '
        'Customfield1
        '
        Me.Customfield1.Text = "Customfield1"
        Me.Customfield1.Width = 128
        '
        'Customfield2
        '
        Me.Customfield2.Text = "Customfield2"
        Me.Customfield2.Width = 128
        '
        'Customfield3
        '
        Me.Customfield3.Text = "Customfield3"
        Me.Customfield3.Width = 128
        '
        'Customfield4
        '
        Me.Customfield4.Text = "Customfield4"
        Me.Customfield4.Width = 128
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 1.796875!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 98.20313!))
        Me.TableLayoutPanel2.Controls.Add(Me.tsGROUP, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'tsGROUP
        '
        Me.tsGROUP.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.tsGROUP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsGROUP.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.tsgEDIT, Me.tsgDELETE})
        Me.tsGROUP.Location = New System.Drawing.Point(3, 0)
        Me.tsGROUP.Name = "tsGROUP"
        Me.tsGROUP.Size = New System.Drawing.Size(197, 20)
        Me.tsGROUP.TabIndex = 11
        Me.tsGROUP.Text = "ToolStrip2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(62, 17)
        Me.ToolStripLabel1.Text = "Group"
        '
        'tsgEDIT
        '
        Me.tsgEDIT.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsgEDIT.Name = "tsgEDIT"
        Me.tsgEDIT.Size = New System.Drawing.Size(31, 17)
        Me.tsgEDIT.Text = "Edit"
        Me.tsgEDIT.ToolTipText = "Edit Group"
        '
        'tsgDELETE
        '
        Me.tsgDELETE.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsgDELETE.Name = "tsgDELETE"
        Me.tsgDELETE.Size = New System.Drawing.Size(44, 17)
        Me.tsgDELETE.Text = "&Delete"
        Me.tsgDELETE.ToolTipText = "Delete Group"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Groups"
        Me.ColumnHeader3.Width = 733
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Total Contacts"
        Me.ColumnHeader1.Width = 132
        '
        'ListView2
        '
        Me.ListView2.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListView2.AllowDrop = True
        Me.ListView2.BackColor = System.Drawing.SystemColors.Window
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader1})
        Me.ListView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.HideSelection = False
        Me.ListView2.Location = New System.Drawing.Point(6, 28)
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.ShowItemToolTips = True
        Me.ListView2.Size = New System.Drawing.Size(191, 227)
        Me.ListView2.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView2.TabIndex = 9
        Me.ListView2.TileSize = New System.Drawing.Size(208, 36)
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'TableLayoutPanelMass
        '
        Me.TableLayoutPanelMass.ColumnCount = 1
        Me.TableLayoutPanelMass.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelMass.Controls.Add(Me.statusStrip, 0, 3)
        Me.TableLayoutPanelMass.Controls.Add(Me.SplitContainer1, 0, 2)
        Me.TableLayoutPanelMass.Controls.Add(Me.MenuStrip1, 0, 0)
        Me.TableLayoutPanelMass.Controls.Add(Me.tsHeader, 0, 1)
        Me.TableLayoutPanelMass.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelMass.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelMass.Name = "TableLayoutPanelMass"
        Me.TableLayoutPanelMass.RowCount = 4
        Me.TableLayoutPanelMass.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelMass.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 53.0!))
        Me.TableLayoutPanelMass.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 96.45609!))
        Me.TableLayoutPanelMass.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 3.543914!))
        Me.TableLayoutPanelMass.Size = New System.Drawing.Size(1280, 732)
        Me.TableLayoutPanelMass.TabIndex = 14
        '
        'statusStrip
        '
        Me.statusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statUslabel, Me.statusPbar, Me.ToolStripStatusLabel1, Me.tsConnectStatus})
        Me.statusStrip.Location = New System.Drawing.Point(0, 708)
        Me.statusStrip.Name = "statusStrip"
        Me.statusStrip.Size = New System.Drawing.Size(1280, 24)
        Me.statusStrip.TabIndex = 10
        Me.statusStrip.Text = "StatusStrip1"
        '
        'statUslabel
        '
        Me.statUslabel.AutoSize = False
        Me.statUslabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.statUslabel.Name = "statUslabel"
        Me.statUslabel.Size = New System.Drawing.Size(150, 19)
        Me.statUslabel.Text = "statUslabel"
        Me.statUslabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'statusPbar
        '
        Me.statusPbar.AutoSize = False
        Me.statusPbar.MarqueeAnimationSpeed = 20
        Me.statusPbar.Name = "statusPbar"
        Me.statusPbar.Size = New System.Drawing.Size(150, 18)
        Me.statusPbar.Step = 50
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(886, 19)
        Me.ToolStripStatusLabel1.Spring = True
        '
        'tsConnectStatus
        '
        Me.tsConnectStatus.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsConnectStatus.Image = My.Resources.Resources.Disconnect
        Me.tsConnectStatus.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsConnectStatus.Name = "tsConnectStatus"
        Me.tsConnectStatus.Size = New System.Drawing.Size(77, 19)
        Me.tsConnectStatus.Text = "Disconnet"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 86)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlReports)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlShortSMS)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlDynamicSMS)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlOutbox)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlRetryFailed)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlDevices)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlContacts)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlImpContacts)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlMessages)
        Me.SplitContainer1.Size = New System.Drawing.Size(1274, 619)
        Me.SplitContainer1.SplitterDistance = 152
        Me.SplitContainer1.TabIndex = 1
        '
        'TreeView1
        '
        Me.TreeView1.BackColor = System.Drawing.Color.White
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeView1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView1.FullRowSelect = True
        Me.TreeView1.HideSelection = False
        Me.TreeView1.HotTracking = True
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Indent = 17
        Me.TreeView1.ItemHeight = 27
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        TreeNode1.ImageIndex = 0
        TreeNode1.Name = "trvContacts"
        TreeNode1.SelectedImageIndex = 0
        TreeNode1.Text = "Contacts"
        TreeNode1.ToolTipText = "To create contacts and their groups"
        TreeNode2.ImageIndex = 17
        TreeNode2.Name = "trvMessages"
        TreeNode2.SelectedImageIndex = 17
        TreeNode2.Text = "Messages"
        TreeNode2.ToolTipText = "To create messages and their groups"
        TreeNode3.ImageIndex = 19
        TreeNode3.Name = "trvShortSMS"
        TreeNode3.SelectedImageIndex = 19
        TreeNode3.Text = "Create SMS"
        TreeNode3.ToolTipText = "To send simple sms"
        TreeNode4.ImageIndex = 22
        TreeNode4.Name = "trvDynamicSMS"
        TreeNode4.SelectedImageIndex = 22
        TreeNode4.Text = "Dynamic SMS"
        TreeNode4.ToolTipText = "To send sms from excel"
        TreeNode5.ImageIndex = 18
        TreeNode5.Name = "trvDevices"
        TreeNode5.SelectedImageIndex = 18
        TreeNode5.Text = "Devices"
        TreeNode5.ToolTipText = "To connect the device"
        TreeNode6.ImageIndex = 20
        TreeNode6.Name = "trvReports"
        TreeNode6.SelectedImageIndex = 12
        TreeNode6.Text = "Reports"
        TreeNode6.ToolTipText = "To view reports"
        TreeNode7.ImageIndex = 13
        TreeNode7.Name = "trvFailed"
        TreeNode7.SelectedImageIndex = 13
        TreeNode7.Text = "Retry Failed"
        TreeNode7.ToolTipText = "To retry failed sms"
        TreeNode8.ImageIndex = 23
        TreeNode8.Name = "trvOutbox"
        TreeNode8.SelectedImageIndex = 23
        TreeNode8.Text = "Outbox"
        TreeNode8.ToolTipText = "To send sms from outbox"
        TreeNode9.ImageIndex = 7
        TreeNode9.Name = "trvExit"
        TreeNode9.SelectedImageIndex = 7
        TreeNode9.Text = "Exit"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5, TreeNode6, TreeNode7, TreeNode8, TreeNode9})
        Me.TreeView1.SelectedImageIndex = 15
        Me.TreeView1.ShowLines = False
        Me.TreeView1.ShowNodeToolTips = True
        Me.TreeView1.ShowRootLines = False
        Me.TreeView1.Size = New System.Drawing.Size(152, 619)
        Me.TreeView1.TabIndex = 0
        '
        'pnlShortSMS
        '
        Me.pnlShortSMS.BackColor = System.Drawing.SystemColors.Control
        Me.pnlShortSMS.Controls.Add(Me.TblLayoutShortSMS)
        Me.pnlShortSMS.Location = New System.Drawing.Point(569, 30)
        Me.pnlShortSMS.Name = "pnlShortSMS"
        Me.pnlShortSMS.Size = New System.Drawing.Size(240, 212)
        Me.pnlShortSMS.TabIndex = 2
        Me.pnlShortSMS.Visible = False
        '
        'TblLayoutShortSMS
        '
        Me.TblLayoutShortSMS.ColumnCount = 1
        Me.TblLayoutShortSMS.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 934.0!))
        Me.TblLayoutShortSMS.Controls.Add(Me.lvwStatus, 0, 4)
        Me.TblLayoutShortSMS.Controls.Add(Me.ToolStrip8, 0, 0)
        Me.TblLayoutShortSMS.Controls.Add(Me.txtSMSText, 0, 3)
        Me.TblLayoutShortSMS.Controls.Add(Me.tsShorSMSh2, 0, 2)
        Me.TblLayoutShortSMS.Controls.Add(Me.Panel1, 0, 1)
        Me.TblLayoutShortSMS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TblLayoutShortSMS.Location = New System.Drawing.Point(0, 0)
        Me.TblLayoutShortSMS.Name = "TblLayoutShortSMS"
        Me.TblLayoutShortSMS.RowCount = 5
        Me.TblLayoutShortSMS.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TblLayoutShortSMS.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.TblLayoutShortSMS.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TblLayoutShortSMS.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 219.0!))
        Me.TblLayoutShortSMS.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLayoutShortSMS.Size = New System.Drawing.Size(240, 212)
        Me.TblLayoutShortSMS.TabIndex = 18
        '
        'lvwStatus
        '
        Me.lvwStatus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwStatus.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwStatus.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmSr, Me.clmMobileno, Me.clmStatus})
        Me.lvwStatus.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwStatus.GridLines = True
        Me.lvwStatus.Location = New System.Drawing.Point(3, 367)
        Me.lvwStatus.Name = "lvwStatus"
        Me.lvwStatus.Size = New System.Drawing.Size(928, 14)
        Me.lvwStatus.TabIndex = 20
        Me.lvwStatus.UseCompatibleStateImageBehavior = False
        Me.lvwStatus.View = System.Windows.Forms.View.Details
        '
        'clmSr
        '
        Me.clmSr.Text = "Sr.#"
        Me.clmSr.Width = 39
        '
        'clmMobileno
        '
        Me.clmMobileno.Text = "Recepient.no"
        Me.clmMobileno.Width = 209
        '
        'clmStatus
        '
        Me.clmStatus.Text = "Status"
        Me.clmStatus.Width = 292
        '
        'ToolStrip8
        '
        Me.ToolStrip8.AutoSize = False
        Me.ToolStrip8.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip8.BackgroundImage = My.Resources.Resources.BG_1
        Me.ToolStrip8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip8.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip8.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel9, Me.tsbtnFlash, Me.tsBtnOutbox, Me.tsBtnSign, Me.tsbtnAbort, Me.tsddbtnMsgTemplate, Me.tsbtnsendOutbox})
        Me.ToolStrip8.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip8.Name = "ToolStrip8"
        Me.ToolStrip8.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip8.Size = New System.Drawing.Size(934, 32)
        Me.ToolStrip8.TabIndex = 28
        Me.ToolStrip8.Text = "ToolStrip8"
        '
        'ToolStripLabel9
        '
        Me.ToolStripLabel9.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel9.Image = My.Resources.Resources.Modify1
        Me.ToolStripLabel9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripLabel9.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.ToolStripLabel9.Name = "ToolStripLabel9"
        Me.ToolStripLabel9.Size = New System.Drawing.Size(113, 29)
        Me.ToolStripLabel9.Text = "Compose"
        Me.ToolStripLabel9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsbtnFlash
        '
        Me.tsbtnFlash.BackColor = System.Drawing.SystemColors.Control
        Me.tsbtnFlash.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsbtnFlash.CheckOnClick = True
        Me.tsbtnFlash.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbtnFlash.Image = My.Resources.Resources.Execute
        Me.tsbtnFlash.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbtnFlash.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnFlash.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnFlash.Name = "tsbtnFlash"
        Me.tsbtnFlash.Size = New System.Drawing.Size(88, 29)
        Me.tsbtnFlash.Text = "Flash SMS"
        Me.tsbtnFlash.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tsBtnOutbox
        '
        Me.tsBtnOutbox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsBtnOutbox.Image = My.Resources.Resources.Mailing1
        Me.tsBtnOutbox.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsBtnOutbox.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsBtnOutbox.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnOutbox.Name = "tsBtnOutbox"
        Me.tsBtnOutbox.Size = New System.Drawing.Size(92, 29)
        Me.tsBtnOutbox.Text = "Send Now"
        Me.tsBtnOutbox.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tsBtnSign
        '
        Me.tsBtnSign.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsBtnSign.Image = My.Resources.Resources.Signature
        Me.tsBtnSign.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsBtnSign.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsBtnSign.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnSign.Name = "tsBtnSign"
        Me.tsBtnSign.Size = New System.Drawing.Size(87, 29)
        Me.tsBtnSign.Text = "Signature"
        Me.tsBtnSign.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsBtnSign.ToolTipText = "Add Signature"
        Me.tsBtnSign.Visible = False
        '
        'tsbtnAbort
        '
        Me.tsbtnAbort.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbtnAbort.Image = CType(resources.GetObject("tsbtnAbort.Image"), System.Drawing.Image)
        Me.tsbtnAbort.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnAbort.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnAbort.Name = "tsbtnAbort"
        Me.tsbtnAbort.Size = New System.Drawing.Size(66, 29)
        Me.tsbtnAbort.Text = "Abort"
        '
        'tsddbtnMsgTemplate
        '
        Me.tsddbtnMsgTemplate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsddbtnMsgTemplate.Image = CType(resources.GetObject("tsddbtnMsgTemplate.Image"), System.Drawing.Image)
        Me.tsddbtnMsgTemplate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsddbtnMsgTemplate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsddbtnMsgTemplate.Name = "tsddbtnMsgTemplate"
        Me.tsddbtnMsgTemplate.Size = New System.Drawing.Size(148, 29)
        Me.tsddbtnMsgTemplate.Text = "Message templates"
        '
        'tsbtnsendOutbox
        '
        Me.tsbtnsendOutbox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbtnsendOutbox.Image = CType(resources.GetObject("tsbtnsendOutbox.Image"), System.Drawing.Image)
        Me.tsbtnsendOutbox.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnsendOutbox.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnsendOutbox.Name = "tsbtnsendOutbox"
        Me.tsbtnsendOutbox.Size = New System.Drawing.Size(124, 29)
        Me.tsbtnsendOutbox.Text = "Send to Outbox"
        '
        'txtSMSText
        '
        Me.txtSMSText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSMSText.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSMSText.Location = New System.Drawing.Point(3, 148)
        Me.txtSMSText.Multiline = True
        Me.txtSMSText.Name = "txtSMSText"
        Me.txtSMSText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSMSText.Size = New System.Drawing.Size(928, 213)
        Me.txtSMSText.TabIndex = 17
        '
        'tsShorSMSh2
        '
        Me.tsShorSMSh2.AutoSize = False
        Me.tsShorSMSh2.BackColor = System.Drawing.SystemColors.Control
        Me.tsShorSMSh2.BackgroundImage = My.Resources.Resources.BG_1
        Me.tsShorSMSh2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsShorSMSh2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsShorSMSh2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsShorSMSh2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel7, Me.tsShortSMSChar, Me.tsShortSMSOptions, Me.tsShortSMSFlash, Me.tsShortSMSSign})
        Me.tsShorSMSh2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tsShorSMSh2.Location = New System.Drawing.Point(0, 117)
        Me.tsShorSMSh2.Name = "tsShorSMSh2"
        Me.tsShorSMSh2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tsShorSMSh2.Size = New System.Drawing.Size(934, 28)
        Me.tsShorSMSh2.TabIndex = 18
        Me.tsShorSMSh2.Text = "tsShorSMSh2"
        '
        'ToolStripLabel7
        '
        Me.ToolStripLabel7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        Me.ToolStripLabel7.Size = New System.Drawing.Size(66, 25)
        Me.ToolStripLabel7.Text = "Encoding"
        '
        'tsShortSMSChar
        '
        Me.tsShortSMSChar.AutoSize = False
        Me.tsShortSMSChar.Name = "tsShortSMSChar"
        Me.tsShortSMSChar.Size = New System.Drawing.Size(150, 23)
        Me.tsShortSMSChar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsShortSMSOptions
        '
        Me.tsShortSMSOptions.AutoSize = False
        Me.tsShortSMSOptions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsShortSMSOptions.Name = "tsShortSMSOptions"
        Me.tsShortSMSOptions.Size = New System.Drawing.Size(55, 23)
        Me.tsShortSMSOptions.Text = "Options : "
        Me.tsShortSMSOptions.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsShortSMSFlash
        '
        Me.tsShortSMSFlash.AutoSize = False
        Me.tsShortSMSFlash.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsShortSMSFlash.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsShortSMSFlash.ForeColor = System.Drawing.Color.Red
        Me.tsShortSMSFlash.Name = "tsShortSMSFlash"
        Me.tsShortSMSFlash.Size = New System.Drawing.Size(125, 25)
        Me.tsShortSMSFlash.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsShortSMSSign
        '
        Me.tsShortSMSSign.AutoSize = False
        Me.tsShortSMSSign.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsShortSMSSign.ForeColor = System.Drawing.Color.Red
        Me.tsShortSMSSign.Name = "tsShortSMSSign"
        Me.tsShortSMSSign.Size = New System.Drawing.Size(200, 23)
        Me.tsShortSMSSign.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.btnGroups)
        Me.Panel1.Controls.Add(Me.optNumbers)
        Me.Panel1.Controls.Add(Me.optGroups)
        Me.Panel1.Controls.Add(Me.cmbCntGroup)
        Me.Panel1.Controls.Add(Me.txtSMSRecipients)
        Me.Panel1.Location = New System.Drawing.Point(3, 35)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(928, 79)
        Me.Panel1.TabIndex = 21
        '
        'btnGroups
        '
        Me.btnGroups.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGroups.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGroups.Location = New System.Drawing.Point(848, 41)
        Me.btnGroups.Name = "btnGroups"
        Me.btnGroups.Size = New System.Drawing.Size(49, 23)
        Me.btnGroups.TabIndex = 29
        Me.btnGroups.Text = "Add Group"
        Me.btnGroups.UseVisualStyleBackColor = True
        Me.btnGroups.Visible = False
        '
        'optNumbers
        '
        Me.optNumbers.AutoSize = True
        Me.optNumbers.Checked = True
        Me.optNumbers.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNumbers.Location = New System.Drawing.Point(10, 14)
        Me.optNumbers.Name = "optNumbers"
        Me.optNumbers.Size = New System.Drawing.Size(73, 18)
        Me.optNumbers.TabIndex = 30
        Me.optNumbers.TabStop = True
        Me.optNumbers.Text = "Numbers"
        Me.optNumbers.UseVisualStyleBackColor = True
        '
        'optGroups
        '
        Me.optGroups.AutoSize = True
        Me.optGroups.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optGroups.Location = New System.Drawing.Point(10, 43)
        Me.optGroups.Name = "optGroups"
        Me.optGroups.Size = New System.Drawing.Size(63, 18)
        Me.optGroups.TabIndex = 31
        Me.optGroups.Text = "Groups"
        Me.optGroups.UseVisualStyleBackColor = True
        '
        'cmbCntGroup
        '
        Me.cmbCntGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbCntGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCntGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCntGroup.FormattingEnabled = True
        Me.cmbCntGroup.Location = New System.Drawing.Point(86, 41)
        Me.cmbCntGroup.Name = "cmbCntGroup"
        Me.cmbCntGroup.Size = New System.Drawing.Size(756, 22)
        Me.cmbCntGroup.TabIndex = 24
        '
        'txtSMSRecipients
        '
        Me.txtSMSRecipients.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSMSRecipients.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSMSRecipients.Location = New System.Drawing.Point(86, 11)
        Me.txtSMSRecipients.Name = "txtSMSRecipients"
        Me.txtSMSRecipients.Size = New System.Drawing.Size(756, 22)
        Me.txtSMSRecipients.TabIndex = 0
        '
        'pnlDynamicSMS
        '
        Me.pnlDynamicSMS.Controls.Add(Me.splitCntDynamiSMS)
        Me.pnlDynamicSMS.Controls.Add(Me.tsDynamicSMS)
        Me.pnlDynamicSMS.Location = New System.Drawing.Point(433, 346)
        Me.pnlDynamicSMS.Name = "pnlDynamicSMS"
        Me.pnlDynamicSMS.Size = New System.Drawing.Size(250, 194)
        Me.pnlDynamicSMS.TabIndex = 8
        Me.pnlDynamicSMS.Visible = False
        '
        'splitCntDynamiSMS
        '
        Me.splitCntDynamiSMS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitCntDynamiSMS.Location = New System.Drawing.Point(0, 31)
        Me.splitCntDynamiSMS.Name = "splitCntDynamiSMS"
        Me.splitCntDynamiSMS.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitCntDynamiSMS.Panel1
        '
        Me.splitCntDynamiSMS.Panel1.Controls.Add(Me.lvXls)
        '
        'splitCntDynamiSMS.Panel2
        '
        Me.splitCntDynamiSMS.Panel2.Controls.Add(Me.chkPreview)
        Me.splitCntDynamiSMS.Panel2.Controls.Add(Me.txtDynamicMsgPrev)
        Me.splitCntDynamiSMS.Panel2.Controls.Add(Me.txtDynamicMsg)
        Me.splitCntDynamiSMS.Panel2.Controls.Add(Me.cmbColumns)
        Me.splitCntDynamiSMS.Panel2.Controls.Add(Me.Label9)
        Me.splitCntDynamiSMS.Panel2.Controls.Add(Me.txtERow)
        Me.splitCntDynamiSMS.Panel2.Controls.Add(Me.Label8)
        Me.splitCntDynamiSMS.Panel2.Controls.Add(Me.txtSRow)
        Me.splitCntDynamiSMS.Panel2.Controls.Add(Me.Label7)
        Me.splitCntDynamiSMS.Panel2.Controls.Add(Me.ListView4)
        Me.splitCntDynamiSMS.Size = New System.Drawing.Size(250, 163)
        Me.splitCntDynamiSMS.SplitterDistance = 63
        Me.splitCntDynamiSMS.TabIndex = 1
        '
        'lvXls
        '
        Me.lvXls.AllowDrop = True
        Me.lvXls.CheckBoxes = True
        Me.lvXls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvXls.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvXls.FullRowSelect = True
        Me.lvXls.GridLines = True
        Me.lvXls.Location = New System.Drawing.Point(0, 0)
        Me.lvXls.Name = "lvXls"
        Me.lvXls.Size = New System.Drawing.Size(250, 63)
        Me.lvXls.TabIndex = 0
        Me.lvXls.UseCompatibleStateImageBehavior = False
        Me.lvXls.View = System.Windows.Forms.View.Details
        '
        'chkPreview
        '
        Me.chkPreview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPreview.AutoSize = True
        Me.chkPreview.Checked = True
        Me.chkPreview.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPreview.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPreview.Location = New System.Drawing.Point(124, 18)
        Me.chkPreview.Name = "chkPreview"
        Me.chkPreview.Size = New System.Drawing.Size(119, 18)
        Me.chkPreview.TabIndex = 10
        Me.chkPreview.Text = "Message Preview"
        Me.chkPreview.UseVisualStyleBackColor = True
        '
        'txtDynamicMsgPrev
        '
        Me.txtDynamicMsgPrev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDynamicMsgPrev.BackColor = System.Drawing.SystemColors.Control
        Me.txtDynamicMsgPrev.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDynamicMsgPrev.Location = New System.Drawing.Point(-255, 57)
        Me.txtDynamicMsgPrev.Multiline = True
        Me.txtDynamicMsgPrev.Name = "txtDynamicMsgPrev"
        Me.txtDynamicMsgPrev.Size = New System.Drawing.Size(496, 36)
        Me.txtDynamicMsgPrev.TabIndex = 9
        '
        'txtDynamicMsg
        '
        Me.txtDynamicMsg.AllowDrop = True
        Me.txtDynamicMsg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDynamicMsg.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDynamicMsg.Location = New System.Drawing.Point(2, 57)
        Me.txtDynamicMsg.Multiline = True
        Me.txtDynamicMsg.Name = "txtDynamicMsg"
        Me.txtDynamicMsg.Size = New System.Drawing.Size(1, 36)
        Me.txtDynamicMsg.TabIndex = 8
        '
        'cmbColumns
        '
        Me.cmbColumns.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.cmbColumns.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbColumns.FormattingEnabled = True
        Me.cmbColumns.Location = New System.Drawing.Point(41, 19)
        Me.cmbColumns.Name = "cmbColumns"
        Me.cmbColumns.Size = New System.Drawing.Size(121, 21)
        Me.cmbColumns.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(-77, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(115, 15)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Mobile.No Column :"
        '
        'txtERow
        '
        Me.txtERow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtERow.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtERow.Location = New System.Drawing.Point(-130, 18)
        Me.txtERow.Name = "txtERow"
        Me.txtERow.Size = New System.Drawing.Size(50, 22)
        Me.txtERow.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(-199, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 15)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "End Row :"
        '
        'txtSRow
        '
        Me.txtSRow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtSRow.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSRow.Location = New System.Drawing.Point(-255, 18)
        Me.txtSRow.Name = "txtSRow"
        Me.txtSRow.Size = New System.Drawing.Size(50, 22)
        Me.txtSRow.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(-327, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 15)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Start Row :"
        '
        'ListView4
        '
        Me.ListView4.BackColor = System.Drawing.SystemColors.Control
        Me.ListView4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView4.Location = New System.Drawing.Point(0, 0)
        Me.ListView4.Name = "ListView4"
        Me.ListView4.Size = New System.Drawing.Size(250, 96)
        Me.ListView4.TabIndex = 0
        Me.ListView4.UseCompatibleStateImageBehavior = False
        '
        'tsDynamicSMS
        '
        Me.tsDynamicSMS.BackgroundImage = My.Resources.Resources.BG_1
        Me.tsDynamicSMS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsDynamicSMS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslblDynamicSMS, Me.tsbtnBrowse, Me.tsbtnSendDynamic, Me.tsbtnAbortDynamic, Me.tsddbDyMsgTemp, Me.tsbtndySendOutbox})
        Me.tsDynamicSMS.Location = New System.Drawing.Point(0, 0)
        Me.tsDynamicSMS.Name = "tsDynamicSMS"
        Me.tsDynamicSMS.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tsDynamicSMS.Size = New System.Drawing.Size(250, 31)
        Me.tsDynamicSMS.TabIndex = 0
        Me.tsDynamicSMS.Text = "ToolStrip9"
        '
        'tslblDynamicSMS
        '
        Me.tslblDynamicSMS.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tslblDynamicSMS.Image = My.Resources.Resources.RGB
        Me.tslblDynamicSMS.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tslblDynamicSMS.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.tslblDynamicSMS.Name = "tslblDynamicSMS"
        Me.tslblDynamicSMS.Size = New System.Drawing.Size(148, 28)
        Me.tslblDynamicSMS.Text = "Dynamic SMS"
        '
        'tsbtnBrowse
        '
        Me.tsbtnBrowse.BackColor = System.Drawing.Color.Transparent
        Me.tsbtnBrowse.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbtnBrowse.Image = My.Resources.Resources.Excel_icon
        Me.tsbtnBrowse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbtnBrowse.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnBrowse.Name = "tsbtnBrowse"
        Me.tsbtnBrowse.Size = New System.Drawing.Size(67, 28)
        Me.tsbtnBrowse.Text = "Browse"
        '
        'tsbtnSendDynamic
        '
        Me.tsbtnSendDynamic.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbtnSendDynamic.Image = My.Resources.Resources.Mailing1
        Me.tsbtnSendDynamic.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnSendDynamic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnSendDynamic.Name = "tsbtnSendDynamic"
        Me.tsbtnSendDynamic.Size = New System.Drawing.Size(63, 28)
        Me.tsbtnSendDynamic.Text = "Send"
        '
        'tsbtnAbortDynamic
        '
        Me.tsbtnAbortDynamic.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbtnAbortDynamic.Image = My.Resources.Resources.Abort
        Me.tsbtnAbortDynamic.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnAbortDynamic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnAbortDynamic.Name = "tsbtnAbortDynamic"
        Me.tsbtnAbortDynamic.Size = New System.Drawing.Size(66, 28)
        Me.tsbtnAbortDynamic.Text = "Abort"
        '
        'tsddbDyMsgTemp
        '
        Me.tsddbDyMsgTemp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsddbDyMsgTemp.Image = My.Resources.Resources.Blue_message
        Me.tsddbDyMsgTemp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsddbDyMsgTemp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsddbDyMsgTemp.Name = "tsddbDyMsgTemp"
        Me.tsddbDyMsgTemp.Size = New System.Drawing.Size(148, 28)
        Me.tsddbDyMsgTemp.Text = "Message templates"
        '
        'tsbtndySendOutbox
        '
        Me.tsbtndySendOutbox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbtndySendOutbox.Image = My.Resources.Resources.outbox_png24
        Me.tsbtndySendOutbox.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtndySendOutbox.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtndySendOutbox.Name = "tsbtndySendOutbox"
        Me.tsbtndySendOutbox.Size = New System.Drawing.Size(124, 28)
        Me.tsbtndySendOutbox.Text = "Send to Outbox"
        '
        'pnlReports
        '
        Me.pnlReports.Controls.Add(Me.Label25)
        Me.pnlReports.Controls.Add(Me.cmbFilterby)
        Me.pnlReports.Controls.Add(Me.dtpTo)
        Me.pnlReports.Controls.Add(Me.dtpFrom)
        Me.pnlReports.Controls.Add(Me.Label6)
        Me.pnlReports.Controls.Add(Me.Label5)
        Me.pnlReports.Controls.Add(Me.SplitContainer3)
        Me.pnlReports.Controls.Add(Me.btnRptsubmit)
        Me.pnlReports.Controls.Add(Me.ToolStrip6)
        Me.pnlReports.Location = New System.Drawing.Point(226, 29)
        Me.pnlReports.Name = "pnlReports"
        Me.pnlReports.Size = New System.Drawing.Size(858, 214)
        Me.pnlReports.TabIndex = 7
        Me.pnlReports.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(621, 6)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(58, 14)
        Me.Label25.TabIndex = 9
        Me.Label25.Text = "Filter by :"
        '
        'cmbFilterby
        '
        Me.cmbFilterby.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilterby.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFilterby.FormattingEnabled = True
        Me.cmbFilterby.Items.AddRange(New Object() {"Sent", "Fail", "All"})
        Me.cmbFilterby.Location = New System.Drawing.Point(682, 1)
        Me.cmbFilterby.Name = "cmbFilterby"
        Me.cmbFilterby.Size = New System.Drawing.Size(121, 22)
        Me.cmbFilterby.TabIndex = 8
        '
        'dtpTo
        '
        Me.dtpTo.CustomFormat = "dd/MM/yyyy"
        Me.dtpTo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTo.Location = New System.Drawing.Point(492, 1)
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.Size = New System.Drawing.Size(98, 22)
        Me.dtpTo.TabIndex = 7
        '
        'dtpFrom
        '
        Me.dtpFrom.CustomFormat = "dd/MM/yyyy"
        Me.dtpFrom.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFrom.Location = New System.Drawing.Point(345, 1)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(98, 22)
        Me.dtpFrom.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(460, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 14)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "To :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(303, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 14)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "From :"
        '
        'SplitContainer3
        '
        Me.SplitContainer3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 27)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.lv1)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer3.Panel2.Controls.Add(Me.txtMessage)
        Me.SplitContainer3.Panel2.Controls.Add(Me.lblOptions)
        Me.SplitContainer3.Panel2.Controls.Add(Me.lblCharacters)
        Me.SplitContainer3.Panel2.Controls.Add(Me.lblTo)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label4)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer3.Size = New System.Drawing.Size(858, 187)
        Me.SplitContainer3.SplitterDistance = 96
        Me.SplitContainer3.TabIndex = 3
        '
        'lv1
        '
        Me.lv1.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lv1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmSno, Me.clmDate, Me.clmRecepient, Me.clmMessage, Me.clmsentStatus, Me.clmGroup, Me.clmRno})
        Me.lv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lv1.FullRowSelect = True
        Me.lv1.GridLines = True
        Me.lv1.Location = New System.Drawing.Point(0, 0)
        Me.lv1.Name = "lv1"
        Me.lv1.Size = New System.Drawing.Size(856, 94)
        Me.lv1.TabIndex = 2
        Me.lv1.UseCompatibleStateImageBehavior = False
        Me.lv1.View = System.Windows.Forms.View.Details
        '
        'clmSno
        '
        Me.clmSno.Text = "Sr.No"
        Me.clmSno.Width = 45
        '
        'clmDate
        '
        Me.clmDate.Text = "DateTime"
        Me.clmDate.Width = 180
        '
        'clmRecepient
        '
        Me.clmRecepient.Text = "Recepient.no"
        Me.clmRecepient.Width = 101
        '
        'clmMessage
        '
        Me.clmMessage.Text = "Message"
        Me.clmMessage.Width = 481
        '
        'clmsentStatus
        '
        Me.clmsentStatus.Text = "Status"
        '
        'clmGroup
        '
        Me.clmGroup.Text = "Group"
        Me.clmGroup.Width = 79
        '
        'clmRno
        '
        Me.clmRno.Text = "Ref.ID"
        Me.clmRno.Width = 1
        '
        'txtMessage
        '
        Me.txtMessage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMessage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMessage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMessage.Location = New System.Drawing.Point(15, 52)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(840, 33)
        Me.txtMessage.TabIndex = 6
        '
        'lblOptions
        '
        Me.lblOptions.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOptions.Location = New System.Drawing.Point(393, 11)
        Me.lblOptions.Name = "lblOptions"
        Me.lblOptions.Size = New System.Drawing.Size(100, 15)
        Me.lblOptions.TabIndex = 5
        Me.lblOptions.Text = "Label7"
        '
        'lblCharacters
        '
        Me.lblCharacters.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCharacters.Location = New System.Drawing.Point(87, 31)
        Me.lblCharacters.Name = "lblCharacters"
        Me.lblCharacters.Size = New System.Drawing.Size(100, 15)
        Me.lblCharacters.TabIndex = 4
        Me.lblCharacters.Text = "Label6"
        '
        'lblTo
        '
        Me.lblTo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.Location = New System.Drawing.Point(46, 11)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(100, 15)
        Me.lblTo.TabIndex = 3
        Me.lblTo.Text = "Label5"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 14)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Characters :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(332, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 14)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Options :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "To :"
        '
        'btnRptsubmit
        '
        Me.btnRptsubmit.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRptsubmit.Location = New System.Drawing.Point(809, 0)
        Me.btnRptsubmit.Name = "btnRptsubmit"
        Me.btnRptsubmit.Size = New System.Drawing.Size(67, 23)
        Me.btnRptsubmit.TabIndex = 2
        Me.btnRptsubmit.Text = "Submit"
        Me.btnRptsubmit.UseVisualStyleBackColor = True
        '
        'ToolStrip6
        '
        Me.ToolStrip6.BackgroundImage = My.Resources.Resources.BG_1
        Me.ToolStrip6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel10, Me.tsbtnRptExport, Me.tsbtnRptDelete})
        Me.ToolStrip6.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip6.Name = "ToolStrip6"
        Me.ToolStrip6.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip6.Size = New System.Drawing.Size(858, 27)
        Me.ToolStrip6.TabIndex = 0
        Me.ToolStrip6.Text = "ToolStrip6"
        '
        'ToolStripLabel10
        '
        Me.ToolStripLabel10.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel10.Image = My.Resources.Resources.Report
        Me.ToolStripLabel10.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripLabel10.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.ToolStripLabel10.Name = "ToolStripLabel10"
        Me.ToolStripLabel10.Size = New System.Drawing.Size(102, 24)
        Me.ToolStripLabel10.Text = "Reports"
        '
        'tsbtnRptExport
        '
        Me.tsbtnRptExport.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbtnRptExport.Image = CType(resources.GetObject("tsbtnRptExport.Image"), System.Drawing.Image)
        Me.tsbtnRptExport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbtnRptExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnRptExport.Name = "tsbtnRptExport"
        Me.tsbtnRptExport.Size = New System.Drawing.Size(63, 20)
        Me.tsbtnRptExport.Text = "Export"
        '
        'tsbtnRptDelete
        '
        Me.tsbtnRptDelete.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbtnRptDelete.Image = My.Resources.Resources.Delete
        Me.tsbtnRptDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnRptDelete.Name = "tsbtnRptDelete"
        Me.tsbtnRptDelete.Size = New System.Drawing.Size(63, 20)
        Me.tsbtnRptDelete.Text = "Delete"
        '
        'pnlOutbox
        '
        Me.pnlOutbox.Controls.Add(Me.splitCntOutbox)
        Me.pnlOutbox.Location = New System.Drawing.Point(781, 363)
        Me.pnlOutbox.Name = "pnlOutbox"
        Me.pnlOutbox.Size = New System.Drawing.Size(225, 174)
        Me.pnlOutbox.TabIndex = 5
        Me.pnlOutbox.Visible = False
        '
        'splitCntOutbox
        '
        Me.splitCntOutbox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitCntOutbox.Location = New System.Drawing.Point(0, 0)
        Me.splitCntOutbox.Name = "splitCntOutbox"
        Me.splitCntOutbox.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitCntOutbox.Panel1
        '
        Me.splitCntOutbox.Panel1.Controls.Add(Me.LstOutbox)
        Me.splitCntOutbox.Panel1.Controls.Add(Me.tsOutbox)
        '
        'splitCntOutbox.Panel2
        '
        Me.splitCntOutbox.Panel2.Controls.Add(Me.txtOutbox)
        Me.splitCntOutbox.Panel2.Controls.Add(Me.tsOutboxSub)
        Me.splitCntOutbox.Size = New System.Drawing.Size(225, 174)
        Me.splitCntOutbox.SplitterDistance = 86
        Me.splitCntOutbox.TabIndex = 4
        '
        'LstOutbox
        '
        Me.LstOutbox.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmOutboxMobileno, Me.clmOutboxMessage, Me.clmOutboxSentdate, Me.clmCate, Me.clmOutboxStatus, Me.clmOutboxRno})
        Me.LstOutbox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LstOutbox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstOutbox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstOutbox.FullRowSelect = True
        Me.LstOutbox.GridLines = True
        Me.LstOutbox.HideSelection = False
        Me.LstOutbox.Location = New System.Drawing.Point(0, 31)
        Me.LstOutbox.Name = "LstOutbox"
        Me.LstOutbox.Size = New System.Drawing.Size(225, 55)
        Me.LstOutbox.TabIndex = 1
        Me.LstOutbox.UseCompatibleStateImageBehavior = False
        Me.LstOutbox.View = System.Windows.Forms.View.Details
        '
        'clmOutboxMobileno
        '
        Me.clmOutboxMobileno.Text = "Mobile.no"
        Me.clmOutboxMobileno.Width = 121
        '
        'clmOutboxMessage
        '
        Me.clmOutboxMessage.Text = "Message"
        Me.clmOutboxMessage.Width = 581
        '
        'clmOutboxSentdate
        '
        Me.clmOutboxSentdate.Text = "Date"
        Me.clmOutboxSentdate.Width = 156
        '
        'clmCate
        '
        Me.clmCate.Text = "Category"
        Me.clmCate.Width = 125
        '
        'clmOutboxStatus
        '
        Me.clmOutboxStatus.Text = "Status"
        Me.clmOutboxStatus.Width = 160
        '
        'clmOutboxRno
        '
        Me.clmOutboxRno.Text = "Ref.Id"
        Me.clmOutboxRno.Width = 0
        '
        'tsOutbox
        '
        Me.tsOutbox.BackgroundImage = My.Resources.Resources.BG_1
        Me.tsOutbox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsOutbox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsOutbox.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsOutbox.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslblOutbox, Me.tsBtnForward, Me.tsBtnDelete, Me.tsbtnOutAbort})
        Me.tsOutbox.Location = New System.Drawing.Point(0, 0)
        Me.tsOutbox.Name = "tsOutbox"
        Me.tsOutbox.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tsOutbox.Size = New System.Drawing.Size(225, 31)
        Me.tsOutbox.TabIndex = 0
        Me.tsOutbox.Text = "ToolStrip9"
        '
        'tslblOutbox
        '
        Me.tslblOutbox.BackColor = System.Drawing.Color.Transparent
        Me.tslblOutbox.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tslblOutbox.Image = My.Resources.Resources.outbox_png24
        Me.tslblOutbox.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tslblOutbox.Name = "tslblOutbox"
        Me.tslblOutbox.Size = New System.Drawing.Size(97, 28)
        Me.tslblOutbox.Text = "Outbox"
        Me.tslblOutbox.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsBtnForward
        '
        Me.tsBtnForward.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsBtnForward.Image = My.Resources.Resources.Mailing1
        Me.tsBtnForward.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsBtnForward.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsBtnForward.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnForward.Name = "tsBtnForward"
        Me.tsBtnForward.Size = New System.Drawing.Size(63, 28)
        Me.tsBtnForward.Text = "Send"
        '
        'tsBtnDelete
        '
        Me.tsBtnDelete.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsBtnDelete.Image = My.Resources.Resources.Delete
        Me.tsBtnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsBtnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnDelete.Name = "tsBtnDelete"
        Me.tsBtnDelete.Size = New System.Drawing.Size(63, 28)
        Me.tsBtnDelete.Text = "Delete"
        '
        'tsbtnOutAbort
        '
        Me.tsbtnOutAbort.Image = My.Resources.Resources.Abort
        Me.tsbtnOutAbort.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnOutAbort.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnOutAbort.Name = "tsbtnOutAbort"
        Me.tsbtnOutAbort.Size = New System.Drawing.Size(66, 28)
        Me.tsbtnOutAbort.Text = "Abort"
        '
        'txtOutbox
        '
        Me.txtOutbox.BackColor = System.Drawing.Color.White
        Me.txtOutbox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOutbox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOutbox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutbox.Location = New System.Drawing.Point(0, 25)
        Me.txtOutbox.Multiline = True
        Me.txtOutbox.Name = "txtOutbox"
        Me.txtOutbox.ReadOnly = True
        Me.txtOutbox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOutbox.Size = New System.Drawing.Size(225, 59)
        Me.txtOutbox.TabIndex = 2
        '
        'tsOutboxSub
        '
        Me.tsOutboxSub.BackgroundImage = My.Resources.Resources.BG_1
        Me.tsOutboxSub.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsOutboxSub.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsOutboxSub.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsTo, Me.tsCharacters, Me.tsOptions})
        Me.tsOutboxSub.Location = New System.Drawing.Point(0, 0)
        Me.tsOutboxSub.Name = "tsOutboxSub"
        Me.tsOutboxSub.Size = New System.Drawing.Size(225, 25)
        Me.tsOutboxSub.TabIndex = 3
        Me.tsOutboxSub.Text = "ToolStrip9"
        '
        'tsTo
        '
        Me.tsTo.AutoSize = False
        Me.tsTo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsTo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsTo.Name = "tsTo"
        Me.tsTo.Size = New System.Drawing.Size(150, 21)
        Me.tsTo.Text = "To :"
        Me.tsTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsTo.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'tsCharacters
        '
        Me.tsCharacters.AutoSize = False
        Me.tsCharacters.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsCharacters.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsCharacters.Name = "tsCharacters"
        Me.tsCharacters.Size = New System.Drawing.Size(175, 21)
        Me.tsCharacters.Text = "Characters : "
        Me.tsCharacters.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsOptions
        '
        Me.tsOptions.AutoSize = False
        Me.tsOptions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsOptions.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsOptions.Name = "tsOptions"
        Me.tsOptions.Size = New System.Drawing.Size(150, 21)
        Me.tsOptions.Text = "Options : "
        Me.tsOptions.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlRetryFailed
        '
        Me.pnlRetryFailed.Controls.Add(Me.SplitContainer4)
        Me.pnlRetryFailed.Controls.Add(Me.tsRetryFailed)
        Me.pnlRetryFailed.Location = New System.Drawing.Point(158, 358)
        Me.pnlRetryFailed.Name = "pnlRetryFailed"
        Me.pnlRetryFailed.Size = New System.Drawing.Size(203, 190)
        Me.pnlRetryFailed.TabIndex = 3
        Me.pnlRetryFailed.Visible = False
        '
        'SplitContainer4
        '
        Me.SplitContainer4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 30)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.lvR)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer4.Panel2.Controls.Add(Me.txtRetryMessage)
        Me.SplitContainer4.Panel2.Controls.Add(Me.lblRetryOptions)
        Me.SplitContainer4.Panel2.Controls.Add(Me.lblRetryCharacters)
        Me.SplitContainer4.Panel2.Controls.Add(Me.lblRetryTo)
        Me.SplitContainer4.Panel2.Controls.Add(Me.Label10)
        Me.SplitContainer4.Panel2.Controls.Add(Me.Label14)
        Me.SplitContainer4.Panel2.Controls.Add(Me.Label24)
        Me.SplitContainer4.Size = New System.Drawing.Size(203, 160)
        Me.SplitContainer4.SplitterDistance = 84
        Me.SplitContainer4.TabIndex = 4
        '
        'lvR
        '
        Me.lvR.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lvR.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19})
        Me.lvR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvR.FullRowSelect = True
        Me.lvR.GridLines = True
        Me.lvR.Location = New System.Drawing.Point(0, 0)
        Me.lvR.Name = "lvR"
        Me.lvR.Size = New System.Drawing.Size(201, 82)
        Me.lvR.TabIndex = 2
        Me.lvR.UseCompatibleStateImageBehavior = False
        Me.lvR.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Sr.No"
        Me.ColumnHeader13.Width = 45
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "DateTime"
        Me.ColumnHeader14.Width = 180
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Recepient.no"
        Me.ColumnHeader15.Width = 101
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Message"
        Me.ColumnHeader16.Width = 481
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Status"
        Me.ColumnHeader17.Width = 80
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Group"
        Me.ColumnHeader18.Width = 79
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Ref.Id"
        '
        'txtRetryMessage
        '
        Me.txtRetryMessage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRetryMessage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRetryMessage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRetryMessage.Location = New System.Drawing.Point(15, 52)
        Me.txtRetryMessage.Multiline = True
        Me.txtRetryMessage.Name = "txtRetryMessage"
        Me.txtRetryMessage.Size = New System.Drawing.Size(185, 18)
        Me.txtRetryMessage.TabIndex = 6
        '
        'lblRetryOptions
        '
        Me.lblRetryOptions.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRetryOptions.Location = New System.Drawing.Point(393, 11)
        Me.lblRetryOptions.Name = "lblRetryOptions"
        Me.lblRetryOptions.Size = New System.Drawing.Size(100, 15)
        Me.lblRetryOptions.TabIndex = 5
        Me.lblRetryOptions.Text = "Label7"
        '
        'lblRetryCharacters
        '
        Me.lblRetryCharacters.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRetryCharacters.Location = New System.Drawing.Point(87, 31)
        Me.lblRetryCharacters.Name = "lblRetryCharacters"
        Me.lblRetryCharacters.Size = New System.Drawing.Size(100, 15)
        Me.lblRetryCharacters.TabIndex = 4
        Me.lblRetryCharacters.Text = "Label6"
        '
        'lblRetryTo
        '
        Me.lblRetryTo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRetryTo.Location = New System.Drawing.Point(46, 11)
        Me.lblRetryTo.Name = "lblRetryTo"
        Me.lblRetryTo.Size = New System.Drawing.Size(100, 15)
        Me.lblRetryTo.TabIndex = 3
        Me.lblRetryTo.Text = "Label5"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(13, 31)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 14)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Characters :"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(332, 11)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(57, 14)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Options :"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(13, 11)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(30, 14)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "To :"
        '
        'tsRetryFailed
        '
        Me.tsRetryFailed.AutoSize = False
        Me.tsRetryFailed.BackgroundImage = My.Resources.Resources.BG_1
        Me.tsRetryFailed.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsRetryFailed.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel11, Me.tsbtnRsendNew, Me.tsbtnRabort, Me.tsbtnDelmsg})
        Me.tsRetryFailed.Location = New System.Drawing.Point(0, 0)
        Me.tsRetryFailed.Name = "tsRetryFailed"
        Me.tsRetryFailed.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tsRetryFailed.Size = New System.Drawing.Size(203, 30)
        Me.tsRetryFailed.TabIndex = 0
        Me.tsRetryFailed.Text = "ToolStrip9"
        '
        'ToolStripLabel11
        '
        Me.ToolStripLabel11.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel11.Image = My.Resources.Resources.Cycle
        Me.ToolStripLabel11.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripLabel11.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.ToolStripLabel11.Name = "ToolStripLabel11"
        Me.ToolStripLabel11.Size = New System.Drawing.Size(137, 27)
        Me.ToolStripLabel11.Text = "Retry Failed"
        '
        'tsbtnRsendNew
        '
        Me.tsbtnRsendNew.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbtnRsendNew.Image = My.Resources.Resources.Mailing1
        Me.tsbtnRsendNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnRsendNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnRsendNew.Name = "tsbtnRsendNew"
        Me.tsbtnRsendNew.Size = New System.Drawing.Size(63, 27)
        Me.tsbtnRsendNew.Text = "Send"
        '
        'tsbtnRabort
        '
        Me.tsbtnRabort.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbtnRabort.Image = My.Resources.Resources.Abort
        Me.tsbtnRabort.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnRabort.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnRabort.Name = "tsbtnRabort"
        Me.tsbtnRabort.Size = New System.Drawing.Size(66, 27)
        Me.tsbtnRabort.Text = "Abort"
        '
        'tsbtnDelmsg
        '
        Me.tsbtnDelmsg.Image = My.Resources.Resources.Delete
        Me.tsbtnDelmsg.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnDelmsg.Name = "tsbtnDelmsg"
        Me.tsbtnDelmsg.Size = New System.Drawing.Size(60, 27)
        Me.tsbtnDelmsg.Text = "Delete"
        '
        'pnlDevices
        '
        Me.pnlDevices.Controls.Add(Me.txtPINCode)
        Me.pnlDevices.Controls.Add(Me.label13)
        Me.pnlDevices.Controls.Add(Me.grpDevice)
        Me.pnlDevices.Controls.Add(Me.btnDisconnect)
        Me.pnlDevices.Controls.Add(Me.btnConnect)
        Me.pnlDevices.Controls.Add(Me.Label12)
        Me.pnlDevices.Controls.Add(Me.Label11)
        Me.pnlDevices.Controls.Add(Me.lblPort)
        Me.pnlDevices.Controls.Add(Me.cmbBaudrate)
        Me.pnlDevices.Controls.Add(Me.cmbProtocol)
        Me.pnlDevices.Controls.Add(Me.cmbPort)
        Me.pnlDevices.Controls.Add(Me.ToolStrip7)
        Me.pnlDevices.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlDevices.Location = New System.Drawing.Point(333, 29)
        Me.pnlDevices.Name = "pnlDevices"
        Me.pnlDevices.Size = New System.Drawing.Size(197, 115)
        Me.pnlDevices.TabIndex = 4
        Me.pnlDevices.Visible = False
        '
        'txtPINCode
        '
        Me.txtPINCode.Font = New System.Drawing.Font("Arial", 8.8!)
        Me.txtPINCode.Location = New System.Drawing.Point(183, 225)
        Me.txtPINCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtPINCode.Name = "txtPINCode"
        Me.txtPINCode.Size = New System.Drawing.Size(46, 21)
        Me.txtPINCode.TabIndex = 42
        Me.txtPINCode.Text = "1234"
        '
        'label13
        '
        Me.label13.AutoSize = True
        Me.label13.Location = New System.Drawing.Point(135, 229)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(34, 14)
        Me.label13.TabIndex = 43
        Me.label13.Text = "PIN :"
        '
        'grpDevice
        '
        Me.grpDevice.Controls.Add(Me.txtSMSCNumber)
        Me.grpDevice.Controls.Add(Me.Label2)
        Me.grpDevice.Controls.Add(Me.txtOwnNumber)
        Me.grpDevice.Controls.Add(Me.label26)
        Me.grpDevice.Controls.Add(Me.txtSIMResetTime)
        Me.grpDevice.Controls.Add(Me.txtSIMSent)
        Me.grpDevice.Controls.Add(Me.label21)
        Me.grpDevice.Controls.Add(Me.txtManufacture)
        Me.grpDevice.Controls.Add(Me.label15)
        Me.grpDevice.Controls.Add(Me.label16)
        Me.grpDevice.Controls.Add(Me.txtModel)
        Me.grpDevice.Controls.Add(Me.label33)
        Me.grpDevice.Controls.Add(Me.label17)
        Me.grpDevice.Controls.Add(Me.label18)
        Me.grpDevice.Controls.Add(Me.txtNetwork)
        Me.grpDevice.Controls.Add(Me.txtIMSI)
        Me.grpDevice.Controls.Add(Me.txtIMEI)
        Me.grpDevice.Controls.Add(Me.txtSignal)
        Me.grpDevice.Controls.Add(Me.txtBattery)
        Me.grpDevice.Controls.Add(Me.label19)
        Me.grpDevice.Controls.Add(Me.label20)
        Me.grpDevice.Controls.Add(Me.txtFirmware)
        Me.grpDevice.Controls.Add(Me.label22)
        Me.grpDevice.Controls.Add(Me.txtTime)
        Me.grpDevice.Controls.Add(Me.label23)
        Me.grpDevice.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpDevice.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDevice.Location = New System.Drawing.Point(459, 51)
        Me.grpDevice.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpDevice.Name = "grpDevice"
        Me.grpDevice.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpDevice.Size = New System.Drawing.Size(440, 460)
        Me.grpDevice.TabIndex = 41
        Me.grpDevice.TabStop = False
        Me.grpDevice.Text = "Device Details"
        '
        'txtSMSCNumber
        '
        Me.txtSMSCNumber.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtSMSCNumber.Font = New System.Drawing.Font("Arial", 8.8!)
        Me.txtSMSCNumber.Location = New System.Drawing.Point(85, 400)
        Me.txtSMSCNumber.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtSMSCNumber.Name = "txtSMSCNumber"
        Me.txtSMSCNumber.Size = New System.Drawing.Size(320, 21)
        Me.txtSMSCNumber.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(42, 404)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 14)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "SMSC"
        '
        'txtOwnNumber
        '
        Me.txtOwnNumber.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtOwnNumber.Font = New System.Drawing.Font("Arial", 8.8!)
        Me.txtOwnNumber.Location = New System.Drawing.Point(85, 367)
        Me.txtOwnNumber.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtOwnNumber.Name = "txtOwnNumber"
        Me.txtOwnNumber.Size = New System.Drawing.Size(320, 21)
        Me.txtOwnNumber.TabIndex = 8
        '
        'label26
        '
        Me.label26.AutoSize = True
        Me.label26.Location = New System.Drawing.Point(13, 371)
        Me.label26.Name = "label26"
        Me.label26.Size = New System.Drawing.Size(66, 14)
        Me.label26.TabIndex = 7
        Me.label26.Text = "Own Num."
        '
        'txtSIMResetTime
        '
        Me.txtSIMResetTime.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtSIMResetTime.Font = New System.Drawing.Font("Arial", 8.8!)
        Me.txtSIMResetTime.Location = New System.Drawing.Point(119, 425)
        Me.txtSIMResetTime.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtSIMResetTime.Name = "txtSIMResetTime"
        Me.txtSIMResetTime.Size = New System.Drawing.Size(95, 21)
        Me.txtSIMResetTime.TabIndex = 6
        Me.txtSIMResetTime.Visible = False
        '
        'txtSIMSent
        '
        Me.txtSIMSent.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtSIMSent.Font = New System.Drawing.Font("Arial", 8.8!)
        Me.txtSIMSent.Location = New System.Drawing.Point(85, 425)
        Me.txtSIMSent.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtSIMSent.Name = "txtSIMSent"
        Me.txtSIMSent.Size = New System.Drawing.Size(26, 21)
        Me.txtSIMSent.TabIndex = 4
        Me.txtSIMSent.Visible = False
        '
        'label21
        '
        Me.label21.AutoSize = True
        Me.label21.Location = New System.Drawing.Point(22, 429)
        Me.label21.Name = "label21"
        Me.label21.Size = New System.Drawing.Size(57, 14)
        Me.label21.TabIndex = 3
        Me.label21.Text = "SIM Sent"
        Me.label21.Visible = False
        '
        'txtManufacture
        '
        Me.txtManufacture.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtManufacture.Font = New System.Drawing.Font("Arial", 8.8!)
        Me.txtManufacture.Location = New System.Drawing.Point(85, 52)
        Me.txtManufacture.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtManufacture.Name = "txtManufacture"
        Me.txtManufacture.ReadOnly = True
        Me.txtManufacture.Size = New System.Drawing.Size(320, 21)
        Me.txtManufacture.TabIndex = 1
        '
        'label15
        '
        Me.label15.AutoSize = True
        Me.label15.Location = New System.Drawing.Point(23, 56)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(56, 14)
        Me.label15.TabIndex = 0
        Me.label15.Text = "Manufac."
        '
        'label16
        '
        Me.label16.AutoSize = True
        Me.label16.Location = New System.Drawing.Point(40, 90)
        Me.label16.Name = "label16"
        Me.label16.Size = New System.Drawing.Size(39, 14)
        Me.label16.TabIndex = 0
        Me.label16.Text = "Model"
        '
        'txtModel
        '
        Me.txtModel.Font = New System.Drawing.Font("Arial", 8.8!)
        Me.txtModel.Location = New System.Drawing.Point(85, 87)
        Me.txtModel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtModel.Name = "txtModel"
        Me.txtModel.ReadOnly = True
        Me.txtModel.Size = New System.Drawing.Size(320, 21)
        Me.txtModel.TabIndex = 1
        '
        'label33
        '
        Me.label33.AutoSize = True
        Me.label33.Location = New System.Drawing.Point(48, 161)
        Me.label33.Name = "label33"
        Me.label33.Size = New System.Drawing.Size(31, 14)
        Me.label33.TabIndex = 0
        Me.label33.Text = "IMSI"
        '
        'label17
        '
        Me.label17.AutoSize = True
        Me.label17.Location = New System.Drawing.Point(48, 126)
        Me.label17.Name = "label17"
        Me.label17.Size = New System.Drawing.Size(31, 14)
        Me.label17.TabIndex = 0
        Me.label17.Text = "IMEI"
        '
        'label18
        '
        Me.label18.AutoSize = True
        Me.label18.Location = New System.Drawing.Point(25, 196)
        Me.label18.Name = "label18"
        Me.label18.Size = New System.Drawing.Size(54, 14)
        Me.label18.TabIndex = 0
        Me.label18.Text = "Network"
        '
        'txtNetwork
        '
        Me.txtNetwork.Font = New System.Drawing.Font("Arial", 8.8!)
        Me.txtNetwork.Location = New System.Drawing.Point(85, 192)
        Me.txtNetwork.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtNetwork.Name = "txtNetwork"
        Me.txtNetwork.ReadOnly = True
        Me.txtNetwork.Size = New System.Drawing.Size(320, 21)
        Me.txtNetwork.TabIndex = 1
        '
        'txtIMSI
        '
        Me.txtIMSI.Font = New System.Drawing.Font("Arial", 8.8!)
        Me.txtIMSI.Location = New System.Drawing.Point(85, 157)
        Me.txtIMSI.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtIMSI.Name = "txtIMSI"
        Me.txtIMSI.ReadOnly = True
        Me.txtIMSI.Size = New System.Drawing.Size(320, 21)
        Me.txtIMSI.TabIndex = 1
        '
        'txtIMEI
        '
        Me.txtIMEI.Font = New System.Drawing.Font("Arial", 8.8!)
        Me.txtIMEI.Location = New System.Drawing.Point(85, 122)
        Me.txtIMEI.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtIMEI.Name = "txtIMEI"
        Me.txtIMEI.ReadOnly = True
        Me.txtIMEI.Size = New System.Drawing.Size(320, 21)
        Me.txtIMEI.TabIndex = 1
        '
        'txtSignal
        '
        Me.txtSignal.Font = New System.Drawing.Font("Arial", 8.8!)
        Me.txtSignal.Location = New System.Drawing.Point(85, 262)
        Me.txtSignal.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtSignal.Name = "txtSignal"
        Me.txtSignal.ReadOnly = True
        Me.txtSignal.Size = New System.Drawing.Size(320, 21)
        Me.txtSignal.TabIndex = 1
        '
        'txtBattery
        '
        Me.txtBattery.Font = New System.Drawing.Font("Arial", 8.8!)
        Me.txtBattery.Location = New System.Drawing.Point(85, 227)
        Me.txtBattery.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtBattery.Name = "txtBattery"
        Me.txtBattery.ReadOnly = True
        Me.txtBattery.Size = New System.Drawing.Size(320, 21)
        Me.txtBattery.TabIndex = 1
        '
        'label19
        '
        Me.label19.AutoSize = True
        Me.label19.Location = New System.Drawing.Point(41, 266)
        Me.label19.Name = "label19"
        Me.label19.Size = New System.Drawing.Size(38, 14)
        Me.label19.TabIndex = 0
        Me.label19.Text = "Signal"
        '
        'label20
        '
        Me.label20.AutoSize = True
        Me.label20.Location = New System.Drawing.Point(32, 231)
        Me.label20.Name = "label20"
        Me.label20.Size = New System.Drawing.Size(47, 14)
        Me.label20.TabIndex = 0
        Me.label20.Text = "Battery"
        '
        'txtFirmware
        '
        Me.txtFirmware.Font = New System.Drawing.Font("Arial", 8.8!)
        Me.txtFirmware.Location = New System.Drawing.Point(85, 297)
        Me.txtFirmware.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtFirmware.Name = "txtFirmware"
        Me.txtFirmware.ReadOnly = True
        Me.txtFirmware.Size = New System.Drawing.Size(320, 21)
        Me.txtFirmware.TabIndex = 1
        '
        'label22
        '
        Me.label22.AutoSize = True
        Me.label22.Location = New System.Drawing.Point(23, 302)
        Me.label22.Name = "label22"
        Me.label22.Size = New System.Drawing.Size(56, 14)
        Me.label22.TabIndex = 0
        Me.label22.Text = "Firmware"
        '
        'txtTime
        '
        Me.txtTime.AccessibleDescription = ""
        Me.txtTime.AccessibleName = ""
        Me.txtTime.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtTime.Font = New System.Drawing.Font("Arial", 8.8!)
        Me.txtTime.Location = New System.Drawing.Point(85, 332)
        Me.txtTime.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtTime.Name = "txtTime"
        Me.txtTime.Size = New System.Drawing.Size(320, 21)
        Me.txtTime.TabIndex = 1
        Me.txtTime.Tag = ""
        '
        'label23
        '
        Me.label23.AutoSize = True
        Me.label23.Location = New System.Drawing.Point(45, 336)
        Me.label23.Name = "label23"
        Me.label23.Size = New System.Drawing.Size(34, 14)
        Me.label23.TabIndex = 0
        Me.label23.Text = "Time"
        '
        'btnDisconnect
        '
        Me.btnDisconnect.Location = New System.Drawing.Point(264, 266)
        Me.btnDisconnect.Name = "btnDisconnect"
        Me.btnDisconnect.Size = New System.Drawing.Size(75, 23)
        Me.btnDisconnect.TabIndex = 40
        Me.btnDisconnect.Text = "Disconnect"
        Me.btnDisconnect.UseVisualStyleBackColor = True
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(183, 266)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(75, 23)
        Me.btnConnect.TabIndex = 39
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(107, 200)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 14)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "Baudrate :"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(56, 333)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 14)
        Me.Label11.TabIndex = 37
        Me.Label11.Text = "Protocol :"
        Me.Label11.Visible = False
        '
        'lblPort
        '
        Me.lblPort.AutoSize = True
        Me.lblPort.Location = New System.Drawing.Point(135, 173)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(38, 14)
        Me.lblPort.TabIndex = 36
        Me.lblPort.Text = "Port :"
        '
        'cmbBaudrate
        '
        Me.cmbBaudrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBaudrate.FormattingEnabled = True
        Me.cmbBaudrate.Items.AddRange(New Object() {"9600", "19200", "38400", "57600", "115200"})
        Me.cmbBaudrate.Location = New System.Drawing.Point(183, 197)
        Me.cmbBaudrate.Name = "cmbBaudrate"
        Me.cmbBaudrate.Size = New System.Drawing.Size(218, 22)
        Me.cmbBaudrate.TabIndex = 35
        '
        'cmbProtocol
        '
        Me.cmbProtocol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProtocol.FormattingEnabled = True
        Me.cmbProtocol.Items.AddRange(New Object() {"AT Command", "Nokia FBUS"})
        Me.cmbProtocol.Location = New System.Drawing.Point(127, 329)
        Me.cmbProtocol.Name = "cmbProtocol"
        Me.cmbProtocol.Size = New System.Drawing.Size(46, 22)
        Me.cmbProtocol.TabIndex = 34
        Me.cmbProtocol.Visible = False
        '
        'cmbPort
        '
        Me.cmbPort.FormattingEnabled = True
        Me.cmbPort.Location = New System.Drawing.Point(183, 169)
        Me.cmbPort.Name = "cmbPort"
        Me.cmbPort.Size = New System.Drawing.Size(218, 22)
        Me.cmbPort.TabIndex = 33
        '
        'ToolStrip7
        '
        Me.ToolStrip7.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip7.BackgroundImage = My.Resources.Resources.BG_1
        Me.ToolStrip7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip7.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip7.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel8, Me.ToolStripButton4})
        Me.ToolStrip7.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip7.Name = "ToolStrip7"
        Me.ToolStrip7.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip7.Size = New System.Drawing.Size(197, 27)
        Me.ToolStrip7.TabIndex = 1
        Me.ToolStrip7.Text = "ToolStrip7"
        '
        'ToolStripLabel8
        '
        Me.ToolStripLabel8.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel8.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel8.Image = My.Resources.Resources.Mobile_phone
        Me.ToolStripLabel8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripLabel8.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.ToolStripLabel8.Name = "ToolStripLabel8"
        Me.ToolStripLabel8.Size = New System.Drawing.Size(99, 24)
        Me.ToolStripLabel8.Text = "Devices"
        Me.ToolStripLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(68, 24)
        Me.ToolStripButton4.Text = "Refresh"
        '
        'pnlContacts
        '
        Me.pnlContacts.Controls.Add(Me.TblLayoutContacts)
        Me.pnlContacts.Location = New System.Drawing.Point(254, 153)
        Me.pnlContacts.Name = "pnlContacts"
        Me.pnlContacts.Size = New System.Drawing.Size(225, 177)
        Me.pnlContacts.TabIndex = 0
        Me.pnlContacts.Visible = False
        '
        'TblLayoutContacts
        '
        Me.TblLayoutContacts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TblLayoutContacts.ColumnCount = 1
        Me.TblLayoutContacts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TblLayoutContacts.Controls.Add(Me.lstCntGrp, 0, 3)
        Me.TblLayoutContacts.Controls.Add(Me.ToolStrip2, 0, 0)
        Me.TblLayoutContacts.Controls.Add(Me.ToolStrip3, 0, 2)
        Me.TblLayoutContacts.Controls.Add(Me.lstCnt, 0, 1)
        Me.TblLayoutContacts.Location = New System.Drawing.Point(0, 3)
        Me.TblLayoutContacts.Name = "TblLayoutContacts"
        Me.TblLayoutContacts.RowCount = 5
        Me.TblLayoutContacts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TblLayoutContacts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 326.0!))
        Me.TblLayoutContacts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TblLayoutContacts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 246.0!))
        Me.TblLayoutContacts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TblLayoutContacts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLayoutContacts.Size = New System.Drawing.Size(206, 171)
        Me.TblLayoutContacts.TabIndex = 1
        '
        'lstCntGrp
        '
        Me.lstCntGrp.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lstCntGrp.AllowDrop = True
        Me.lstCntGrp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstCntGrp.BackColor = System.Drawing.SystemColors.Window
        Me.lstCntGrp.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader4})
        Me.lstCntGrp.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCntGrp.FullRowSelect = True
        Me.lstCntGrp.GridLines = True
        Me.lstCntGrp.Location = New System.Drawing.Point(3, 379)
        Me.lstCntGrp.MultiSelect = False
        Me.lstCntGrp.Name = "lstCntGrp"
        Me.lstCntGrp.ShowItemToolTips = True
        Me.lstCntGrp.Size = New System.Drawing.Size(200, 238)
        Me.lstCntGrp.TabIndex = 14
        Me.lstCntGrp.TileSize = New System.Drawing.Size(208, 36)
        Me.lstCntGrp.UseCompatibleStateImageBehavior = False
        Me.lstCntGrp.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Groups"
        Me.ColumnHeader2.Width = 733
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Total Contacts"
        Me.ColumnHeader4.Width = 126
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip2.BackgroundImage = My.Resources.Resources.BG_1
        Me.ToolStrip2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3, Me.tsCntAdd, Me.tsCntEdit, Me.tsCntDelete})
        Me.ToolStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(206, 25)
        Me.ToolStrip2.TabIndex = 12
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel3.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripLabel3.Image = My.Resources.Resources.People
        Me.ToolStripLabel3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripLabel3.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(109, 22)
        Me.ToolStripLabel3.Text = "Contacts"
        '
        'tsCntAdd
        '
        Me.tsCntAdd.BackColor = System.Drawing.SystemColors.Control
        Me.tsCntAdd.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsCntAdd.Image = My.Resources.Resources.Add
        Me.tsCntAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsCntAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCntAdd.Name = "tsCntAdd"
        Me.tsCntAdd.Size = New System.Drawing.Size(77, 22)
        Me.tsCntAdd.Text = "&Add new"
        '
        'tsCntEdit
        '
        Me.tsCntEdit.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsCntEdit.Image = My.Resources.Resources.Modify
        Me.tsCntEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsCntEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCntEdit.Name = "tsCntEdit"
        Me.tsCntEdit.Size = New System.Drawing.Size(48, 20)
        Me.tsCntEdit.Text = "&Edit"
        '
        'tsCntDelete
        '
        Me.tsCntDelete.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsCntDelete.Image = My.Resources.Resources.Delete
        Me.tsCntDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsCntDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCntDelete.Name = "tsCntDelete"
        Me.tsCntDelete.Size = New System.Drawing.Size(63, 20)
        Me.tsCntDelete.Text = "&Delete"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip3.BackgroundImage = My.Resources.Resources.BG_1
        Me.ToolStrip3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel4, Me.tsCntGrpEdit, Me.tsCntGrpDelete})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 351)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip3.Size = New System.Drawing.Size(206, 25)
        Me.ToolStrip3.TabIndex = 15
        Me.ToolStrip3.Text = "ToolStrip2"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(62, 22)
        Me.ToolStripLabel4.Text = "Group"
        '
        'tsCntGrpEdit
        '
        Me.tsCntGrpEdit.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsCntGrpEdit.Image = My.Resources.Resources.Modify
        Me.tsCntGrpEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsCntGrpEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCntGrpEdit.Name = "tsCntGrpEdit"
        Me.tsCntGrpEdit.Size = New System.Drawing.Size(48, 22)
        Me.tsCntGrpEdit.Text = "Edit"
        Me.tsCntGrpEdit.ToolTipText = "Edit Group"
        '
        'tsCntGrpDelete
        '
        Me.tsCntGrpDelete.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsCntGrpDelete.Image = My.Resources.Resources.Delete
        Me.tsCntGrpDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsCntGrpDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCntGrpDelete.Name = "tsCntGrpDelete"
        Me.tsCntGrpDelete.Size = New System.Drawing.Size(63, 22)
        Me.tsCntGrpDelete.Text = "&Delete"
        Me.tsCntGrpDelete.ToolTipText = "Delete Group"
        '
        'lstCnt
        '
        Me.lstCnt.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lstCnt.AllowDrop = True
        Me.lstCnt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstCnt.BackColor = System.Drawing.SystemColors.Window
        Me.lstCnt.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11})
        Me.lstCnt.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCnt.FullRowSelect = True
        Me.lstCnt.GridLines = True
        Me.lstCnt.Location = New System.Drawing.Point(3, 28)
        Me.lstCnt.Name = "lstCnt"
        Me.lstCnt.ShowItemToolTips = True
        Me.lstCnt.Size = New System.Drawing.Size(200, 320)
        Me.lstCnt.TabIndex = 13
        Me.lstCnt.UseCompatibleStateImageBehavior = False
        Me.lstCnt.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Contact"
        Me.ColumnHeader5.Width = 224
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Mobile"
        Me.ColumnHeader6.Width = 147
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Group"
        Me.ColumnHeader7.Width = 104
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Customfield1"
        Me.ColumnHeader8.Width = 128
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Customfield2"
        Me.ColumnHeader9.Width = 128
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Customfield3"
        Me.ColumnHeader10.Width = 128
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Customfield4"
        Me.ColumnHeader11.Width = 128
        '
        'pnlImpContacts
        '
        Me.pnlImpContacts.Controls.Add(Me.lstImpContacts)
        Me.pnlImpContacts.Location = New System.Drawing.Point(9, 170)
        Me.pnlImpContacts.Name = "pnlImpContacts"
        Me.pnlImpContacts.Size = New System.Drawing.Size(225, 168)
        Me.pnlImpContacts.TabIndex = 3
        Me.pnlImpContacts.Visible = False
        '
        'lstImpContacts
        '
        Me.lstImpContacts.BackColor = System.Drawing.Color.White
        Me.lstImpContacts.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstImpContacts.GridLines = True
        Me.lstImpContacts.Location = New System.Drawing.Point(23, 24)
        Me.lstImpContacts.Name = "lstImpContacts"
        Me.lstImpContacts.Size = New System.Drawing.Size(935, 395)
        Me.lstImpContacts.TabIndex = 0
        Me.lstImpContacts.UseCompatibleStateImageBehavior = False
        Me.lstImpContacts.View = System.Windows.Forms.View.Details
        '
        'pnlMessages
        '
        Me.pnlMessages.Controls.Add(Me.tablayoutPnlMessages)
        Me.pnlMessages.Location = New System.Drawing.Point(9, 12)
        Me.pnlMessages.Name = "pnlMessages"
        Me.pnlMessages.Size = New System.Drawing.Size(225, 132)
        Me.pnlMessages.TabIndex = 1
        Me.pnlMessages.Visible = False
        '
        'tablayoutPnlMessages
        '
        Me.tablayoutPnlMessages.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tablayoutPnlMessages.ColumnCount = 1
        Me.tablayoutPnlMessages.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tablayoutPnlMessages.Controls.Add(Me.ToolStrip4, 0, 0)
        Me.tablayoutPnlMessages.Controls.Add(Me.lstMsgGrp, 0, 3)
        Me.tablayoutPnlMessages.Controls.Add(Me.ToolStrip5, 0, 2)
        Me.tablayoutPnlMessages.Controls.Add(Me.lstMsg, 0, 1)
        Me.tablayoutPnlMessages.Location = New System.Drawing.Point(3, 3)
        Me.tablayoutPnlMessages.Name = "tablayoutPnlMessages"
        Me.tablayoutPnlMessages.RowCount = 4
        Me.tablayoutPnlMessages.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.611548!))
        Me.tablayoutPnlMessages.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 92.38845!))
        Me.tablayoutPnlMessages.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tablayoutPnlMessages.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 328.0!))
        Me.tablayoutPnlMessages.Size = New System.Drawing.Size(208, 705)
        Me.tablayoutPnlMessages.TabIndex = 17
        '
        'ToolStrip4
        '
        Me.ToolStrip4.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip4.BackgroundImage = My.Resources.Resources.BG_1
        Me.ToolStrip4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel5, Me.tsMsgAdd, Me.tsMsgEdit, Me.tsMsgDelete})
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip4.Size = New System.Drawing.Size(208, 26)
        Me.ToolStrip4.TabIndex = 9
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel5.Image = My.Resources.Resources.Blue_message
        Me.ToolStripLabel5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripLabel5.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(118, 23)
        Me.ToolStripLabel5.Text = "Messages"
        '
        'tsMsgAdd
        '
        Me.tsMsgAdd.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMsgAdd.Image = My.Resources.Resources.Add
        Me.tsMsgAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsMsgAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMsgAdd.Name = "tsMsgAdd"
        Me.tsMsgAdd.Size = New System.Drawing.Size(77, 20)
        Me.tsMsgAdd.Text = "&Add new"
        '
        'tsMsgEdit
        '
        Me.tsMsgEdit.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMsgEdit.Image = My.Resources.Resources.Modify
        Me.tsMsgEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsMsgEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMsgEdit.Name = "tsMsgEdit"
        Me.tsMsgEdit.Size = New System.Drawing.Size(48, 20)
        Me.tsMsgEdit.Text = "&Edit"
        '
        'tsMsgDelete
        '
        Me.tsMsgDelete.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMsgDelete.Image = My.Resources.Resources.Delete
        Me.tsMsgDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsMsgDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMsgDelete.Name = "tsMsgDelete"
        Me.tsMsgDelete.Size = New System.Drawing.Size(63, 20)
        Me.tsMsgDelete.Text = "&Delete"
        '
        'lstMsgGrp
        '
        Me.lstMsgGrp.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lstMsgGrp.AllowDrop = True
        Me.lstMsgGrp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstMsgGrp.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmGroups, Me.clmTemplates})
        Me.lstMsgGrp.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstMsgGrp.FullRowSelect = True
        Me.lstMsgGrp.GridLines = True
        Me.lstMsgGrp.Location = New System.Drawing.Point(3, 379)
        Me.lstMsgGrp.MultiSelect = False
        Me.lstMsgGrp.Name = "lstMsgGrp"
        Me.lstMsgGrp.ShowItemToolTips = True
        Me.lstMsgGrp.Size = New System.Drawing.Size(202, 234)
        Me.lstMsgGrp.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstMsgGrp.TabIndex = 14
        Me.lstMsgGrp.UseCompatibleStateImageBehavior = False
        Me.lstMsgGrp.View = System.Windows.Forms.View.Details
        '
        'clmGroups
        '
        Me.clmGroups.Text = "Groups"
        Me.clmGroups.Width = 858
        '
        'clmTemplates
        '
        Me.clmTemplates.Text = "Total Templates"
        Me.clmTemplates.Width = 208
        '
        'ToolStrip5
        '
        Me.ToolStrip5.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip5.BackgroundImage = My.Resources.Resources.BG_1
        Me.ToolStrip5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip5.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel6, Me.tsMsgGrpAdd, Me.tsMsgGrpEdit, Me.tsMsgGrpDelete})
        Me.ToolStrip5.Location = New System.Drawing.Point(0, 351)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip5.Size = New System.Drawing.Size(208, 25)
        Me.ToolStrip5.TabIndex = 15
        Me.ToolStrip5.Text = "ToolStrip5"
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Size = New System.Drawing.Size(62, 22)
        Me.ToolStripLabel6.Text = "Group"
        '
        'tsMsgGrpAdd
        '
        Me.tsMsgGrpAdd.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMsgGrpAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMsgGrpAdd.Name = "tsMsgGrpAdd"
        Me.tsMsgGrpAdd.Size = New System.Drawing.Size(61, 22)
        Me.tsMsgGrpAdd.Text = "&Add new"
        Me.tsMsgGrpAdd.Visible = False
        '
        'tsMsgGrpEdit
        '
        Me.tsMsgGrpEdit.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMsgGrpEdit.Image = My.Resources.Resources.Modify
        Me.tsMsgGrpEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsMsgGrpEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMsgGrpEdit.Name = "tsMsgGrpEdit"
        Me.tsMsgGrpEdit.Size = New System.Drawing.Size(48, 22)
        Me.tsMsgGrpEdit.Text = "&Edit"
        '
        'tsMsgGrpDelete
        '
        Me.tsMsgGrpDelete.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMsgGrpDelete.Image = My.Resources.Resources.Delete
        Me.tsMsgGrpDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsMsgGrpDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMsgGrpDelete.Name = "tsMsgGrpDelete"
        Me.tsMsgGrpDelete.Size = New System.Drawing.Size(63, 22)
        Me.tsMsgGrpDelete.Text = "&Delete"
        '
        'lstMsg
        '
        Me.lstMsg.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lstMsg.AllowDrop = True
        Me.lstMsg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstMsg.BackColor = System.Drawing.SystemColors.Window
        Me.lstMsg.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Templates, Me.ColumnHeader12})
        Me.lstMsg.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstMsg.FullRowSelect = True
        Me.lstMsg.GridLines = True
        Me.lstMsg.Location = New System.Drawing.Point(3, 29)
        Me.lstMsg.Name = "lstMsg"
        Me.lstMsg.ShowItemToolTips = True
        Me.lstMsg.Size = New System.Drawing.Size(202, 319)
        Me.lstMsg.TabIndex = 16
        Me.lstMsg.UseCompatibleStateImageBehavior = False
        Me.lstMsg.View = System.Windows.Forms.View.Details
        '
        'Templates
        '
        Me.Templates.Text = "Templates"
        Me.Templates.Width = 855
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Group"
        Me.ColumnHeader12.Width = 207
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem6, Me.OptionsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.MdiWindowListItem = Me.ToolStripMenuItem6
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuStrip1.Size = New System.Drawing.Size(1280, 30)
        Me.MenuStrip1.TabIndex = 7
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.CloseToolStripMenuItem, Me.ToolStripMenuItem5, Me.ImportContactsToolStripMenuItem, Me.ExportContactsToolStripMenuItem, Me.ToolStripMenuItem3, Me.ExitToolStripMenuItem})
        Me.ToolStripMenuItem1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(37, 26)
        Me.ToolStripMenuItem1.Text = "&File"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(169, 22)
        Me.ToolStripMenuItem2.Text = "&Open"
        Me.ToolStripMenuItem2.Visible = False
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.CloseToolStripMenuItem.Text = "&Close"
        Me.CloseToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Image = My.Resources.Resources.Data
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(169, 22)
        Me.ToolStripMenuItem5.Text = "Backup Data"
        Me.ToolStripMenuItem5.Visible = False
        '
        'ImportContactsToolStripMenuItem
        '
        Me.ImportContactsToolStripMenuItem.Image = My.Resources.Resources.Import_table
        Me.ImportContactsToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ImportContactsToolStripMenuItem.Name = "ImportContactsToolStripMenuItem"
        Me.ImportContactsToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ImportContactsToolStripMenuItem.Text = "Import Contacts..."
        Me.ImportContactsToolStripMenuItem.Visible = False
        '
        'ExportContactsToolStripMenuItem
        '
        Me.ExportContactsToolStripMenuItem.AutoSize = False
        Me.ExportContactsToolStripMenuItem.Image = My.Resources.Resources.Export_table
        Me.ExportContactsToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ExportContactsToolStripMenuItem.Name = "ExportContactsToolStripMenuItem"
        Me.ExportContactsToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ExportContactsToolStripMenuItem.Text = "Export Contacts..."
        Me.ExportContactsToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(166, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ExitToolStripMenuItem.Text = "&Exit"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContactsToolStripMenuItem, Me.MessagesToolStripMenuItem, Me.ComposeSMSToolStripMenuItem, Me.DynamicSMSToolStripMenuItem, Me.DevicesToolStripMenuItem, Me.ReportsToolStripMenuItem, Me.RetryFailedToolStripMenuItem, Me.OutboxToolStripMenuItem, Me.AutoResponseToolStripMenuItem, Me.ScheduleToolStripMenuItem})
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(59, 26)
        Me.ToolStripMenuItem6.Text = "&Actions"
        '
        'ContactsToolStripMenuItem
        '
        Me.ContactsToolStripMenuItem.Name = "ContactsToolStripMenuItem"
        Me.ContactsToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.ContactsToolStripMenuItem.Text = "Contacts"
        '
        'MessagesToolStripMenuItem
        '
        Me.MessagesToolStripMenuItem.Name = "MessagesToolStripMenuItem"
        Me.MessagesToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.MessagesToolStripMenuItem.Text = "Messages"
        '
        'ComposeSMSToolStripMenuItem
        '
        Me.ComposeSMSToolStripMenuItem.Name = "ComposeSMSToolStripMenuItem"
        Me.ComposeSMSToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.ComposeSMSToolStripMenuItem.Text = "Create SMS"
        '
        'DynamicSMSToolStripMenuItem
        '
        Me.DynamicSMSToolStripMenuItem.Name = "DynamicSMSToolStripMenuItem"
        Me.DynamicSMSToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.DynamicSMSToolStripMenuItem.Text = "Dynamic SMS"
        '
        'DevicesToolStripMenuItem
        '
        Me.DevicesToolStripMenuItem.Name = "DevicesToolStripMenuItem"
        Me.DevicesToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.DevicesToolStripMenuItem.Text = "Devices"
        '
        'ReportsToolStripMenuItem
        '
        Me.ReportsToolStripMenuItem.Name = "ReportsToolStripMenuItem"
        Me.ReportsToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.ReportsToolStripMenuItem.Text = "Reports"
        '
        'RetryFailedToolStripMenuItem
        '
        Me.RetryFailedToolStripMenuItem.Name = "RetryFailedToolStripMenuItem"
        Me.RetryFailedToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.RetryFailedToolStripMenuItem.Text = "Retry Failed"
        '
        'OutboxToolStripMenuItem
        '
        Me.OutboxToolStripMenuItem.Name = "OutboxToolStripMenuItem"
        Me.OutboxToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.OutboxToolStripMenuItem.Text = "Outbox"
        '
        'AutoResponseToolStripMenuItem
        '
        Me.AutoResponseToolStripMenuItem.Name = "AutoResponseToolStripMenuItem"
        Me.AutoResponseToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.AutoResponseToolStripMenuItem.Text = "Auto Response"
        Me.AutoResponseToolStripMenuItem.Visible = False
        '
        'ScheduleToolStripMenuItem
        '
        Me.ScheduleToolStripMenuItem.Name = "ScheduleToolStripMenuItem"
        Me.ScheduleToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.ScheduleToolStripMenuItem.Text = "Schedule"
        Me.ScheduleToolStripMenuItem.Visible = False
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SignatureToolStripMenuItem, Me.DeviceSettingsToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 26)
        Me.OptionsToolStripMenuItem.Text = "O&ptions"
        Me.OptionsToolStripMenuItem.Visible = False
        '
        'SignatureToolStripMenuItem
        '
        Me.SignatureToolStripMenuItem.Name = "SignatureToolStripMenuItem"
        Me.SignatureToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.SignatureToolStripMenuItem.Text = "Signature"
        '
        'DeviceSettingsToolStripMenuItem
        '
        Me.DeviceSettingsToolStripMenuItem.Name = "DeviceSettingsToolStripMenuItem"
        Me.DeviceSettingsToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.DeviceSettingsToolStripMenuItem.Text = "Device Settings"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpContentsToolStripMenuItem, Me.ProductHomepageToolStripMenuItem, Me.ToolStripMenuItem4, Me.AboutDrariTo2012ToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 26)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'HelpContentsToolStripMenuItem
        '
        Me.HelpContentsToolStripMenuItem.Image = My.Resources.Resources.Help
        Me.HelpContentsToolStripMenuItem.Name = "HelpContentsToolStripMenuItem"
        Me.HelpContentsToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.HelpContentsToolStripMenuItem.Text = "Help Contents"
        '
        'ProductHomepageToolStripMenuItem
        '
        Me.ProductHomepageToolStripMenuItem.Image = My.Resources.Resources.Home_page
        Me.ProductHomepageToolStripMenuItem.Name = "ProductHomepageToolStripMenuItem"
        Me.ProductHomepageToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.ProductHomepageToolStripMenuItem.Text = "Product Homepage"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(175, 6)
        '
        'AboutDrariTo2012ToolStripMenuItem
        '
        Me.AboutDrariTo2012ToolStripMenuItem.Image = My.Resources.Resources.About
        Me.AboutDrariTo2012ToolStripMenuItem.Name = "AboutDrariTo2012ToolStripMenuItem"
        Me.AboutDrariTo2012ToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.AboutDrariTo2012ToolStripMenuItem.Text = "About drariTo"
        '
        'tsHeader
        '
        Me.tsHeader.AutoSize = False
        Me.tsHeader.BackgroundImage = My.Resources.Resources.BG_1
        Me.tsHeader.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsHeader.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslblSignal})
        Me.tsHeader.Location = New System.Drawing.Point(0, 30)
        Me.tsHeader.Name = "tsHeader"
        Me.tsHeader.Size = New System.Drawing.Size(1280, 53)
        Me.tsHeader.TabIndex = 11
        Me.tsHeader.Text = "ToolStrip6"
        '
        'tslblSignal
        '
        Me.tslblSignal.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tslblSignal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tslblSignal.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tslblSignal.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tslblSignal.Name = "tslblSignal"
        Me.tslblSignal.Size = New System.Drawing.Size(0, 50)
        Me.tslblSignal.Text = "ToolStripLabel12"
        '
        'timerSignal
        '
        Me.timerSignal.Interval = 1000
        '
        'NotifyIcon
        '
        Me.NotifyIcon.Icon = CType(resources.GetObject("NotifyIcon.Icon"), System.Drawing.Icon)
        Me.NotifyIcon.Visible = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1280, 732)
        Me.Controls.Add(Me.TableLayoutPanelMass)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "Form1"
        Me.Text = "drariTo 2013 lite"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.tsGROUP.ResumeLayout(False)
        Me.tsGROUP.PerformLayout()
        Me.TableLayoutPanelMass.ResumeLayout(False)
        Me.TableLayoutPanelMass.PerformLayout()
        Me.statusStrip.ResumeLayout(False)
        Me.statusStrip.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.pnlShortSMS.ResumeLayout(False)
        Me.TblLayoutShortSMS.ResumeLayout(False)
        Me.TblLayoutShortSMS.PerformLayout()
        Me.ToolStrip8.ResumeLayout(False)
        Me.ToolStrip8.PerformLayout()
        Me.tsShorSMSh2.ResumeLayout(False)
        Me.tsShorSMSh2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlDynamicSMS.ResumeLayout(False)
        Me.pnlDynamicSMS.PerformLayout()
        Me.splitCntDynamiSMS.Panel1.ResumeLayout(False)
        Me.splitCntDynamiSMS.Panel2.ResumeLayout(False)
        Me.splitCntDynamiSMS.Panel2.PerformLayout()
        Me.splitCntDynamiSMS.ResumeLayout(False)
        Me.tsDynamicSMS.ResumeLayout(False)
        Me.tsDynamicSMS.PerformLayout()
        Me.pnlReports.ResumeLayout(False)
        Me.pnlReports.PerformLayout()
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        Me.SplitContainer3.ResumeLayout(False)
        Me.ToolStrip6.ResumeLayout(False)
        Me.ToolStrip6.PerformLayout()
        Me.pnlOutbox.ResumeLayout(False)
        Me.splitCntOutbox.Panel1.ResumeLayout(False)
        Me.splitCntOutbox.Panel1.PerformLayout()
        Me.splitCntOutbox.Panel2.ResumeLayout(False)
        Me.splitCntOutbox.Panel2.PerformLayout()
        Me.splitCntOutbox.ResumeLayout(False)
        Me.tsOutbox.ResumeLayout(False)
        Me.tsOutbox.PerformLayout()
        Me.tsOutboxSub.ResumeLayout(False)
        Me.tsOutboxSub.PerformLayout()
        Me.pnlRetryFailed.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        Me.SplitContainer4.Panel2.PerformLayout()
        Me.SplitContainer4.ResumeLayout(False)
        Me.tsRetryFailed.ResumeLayout(False)
        Me.tsRetryFailed.PerformLayout()
        Me.pnlDevices.ResumeLayout(False)
        Me.pnlDevices.PerformLayout()
        Me.grpDevice.ResumeLayout(False)
        Me.grpDevice.PerformLayout()
        Me.ToolStrip7.ResumeLayout(False)
        Me.ToolStrip7.PerformLayout()
        Me.pnlContacts.ResumeLayout(False)
        Me.TblLayoutContacts.ResumeLayout(False)
        Me.TblLayoutContacts.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.pnlImpContacts.ResumeLayout(False)
        Me.pnlMessages.ResumeLayout(False)
        Me.tablayoutPnlMessages.ResumeLayout(False)
        Me.tablayoutPnlMessages.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.tsHeader.ResumeLayout(False)
        Me.tsHeader.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
