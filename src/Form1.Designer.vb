Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Panel_CITRIX = New System.Windows.Forms.Panel()
        Me.Button_RefreshXenApp = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TextBox_XenAppDC = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TreeView_XA6Farm = New System.Windows.Forms.TreeView()
        Me.Panel_APPV = New System.Windows.Forms.Panel()
        Me.Button_RefreshAppV = New System.Windows.Forms.Button()
        Me.TextBox_AppVMgmtSvr = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TreeView_AppV = New System.Windows.Forms.TreeView()
        Me.Panel_APPVPROPS = New System.Windows.Forms.Panel()
        Me.Button_AppVPackView = New System.Windows.Forms.Button()
        Me.ListView_AppVCTXApps = New System.Windows.Forms.ListView()
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListBox_AppVUsers = New System.Windows.Forms.ListView()
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Button_SyncPack = New System.Windows.Forms.Button()
        Me.Panel_APPVTARGET = New System.Windows.Forms.Panel()
        Me.PictureBox_appicon = New System.Windows.Forms.PictureBox()
        Me.Label_APPVTPROPS = New System.Windows.Forms.Label()
        Me.Button_Publish = New System.Windows.Forms.Button()
        Me.Label_APPVTICON = New System.Windows.Forms.Label()
        Me.Label_APPVTDESC = New System.Windows.Forms.Label()
        Me.Label_APPVTENABLED = New System.Windows.Forms.Label()
        Me.Label_APPVTWORKDIR = New System.Windows.Forms.Label()
        Me.Label_APPVTARGS = New System.Windows.Forms.Label()
        Me.Label_APPVTARGET = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label_APPVPAckageID = New System.Windows.Forms.Label()
        Me.Label_APPVVersionGUID = New System.Windows.Forms.Label()
        Me.Label_APPVVersion = New System.Windows.Forms.Label()
        Me.Label_APPVEnabled = New System.Windows.Forms.Label()
        Me.Label_APPVPackageURL = New System.Windows.Forms.Label()
        Me.Label_APPVPAckageGUID = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label_APPVPROPS = New System.Windows.Forms.Label()
        Me.Panel_CITRIXAPP = New System.Windows.Forms.Panel()
        Me.Button_CTXENDIS = New System.Windows.Forms.Button()
        Me.ListBox_CTXWGroups = New System.Windows.Forms.ListView()
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListBox_CTXSERVERS = New System.Windows.Forms.ListView()
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListBox_CTXUsers = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label_CTXAPPTYPE = New System.Windows.Forms.Label()
        Me.Label_CTXAddToClientStartMenu = New System.Windows.Forms.Label()
        Me.Label_CTXWORKDIR = New System.Windows.Forms.Label()
        Me.Label_CTXCOmm = New System.Windows.Forms.Label()
        Me.Label_CTXENABLED = New System.Windows.Forms.Label()
        Me.Label_CTXBrName = New System.Windows.Forms.Label()
        Me.Label_CTXDESC = New System.Windows.Forms.Label()
        Me.Label_CTXStartMenuFolder = New System.Windows.Forms.Label()
        Me.Label_CTXAddToClientDesktop = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label_CTXPROPS = New System.Windows.Forms.Label()
        Me.Label_CTXAPPID = New System.Windows.Forms.Label()
        Me.Label_CTXClientFolder = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel_CitrixInfo = New System.Windows.Forms.Panel()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Panel_CTXReports = New System.Windows.Forms.Panel()
        Me.RadioButton_CTXRep2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_CTXRep1 = New System.Windows.Forms.RadioButton()
        Me.Button_CTXReport = New System.Windows.Forms.Button()
        Me.Button_About = New System.Windows.Forms.Button()
        Me.Label_CTXTotalZones = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label_CTXFarm = New System.Windows.Forms.Label()
        Me.Label_CTXTotalWG = New System.Windows.Forms.Label()
        Me.Label_CTXTotalServers = New System.Windows.Forms.Label()
        Me.Label_CTXTotalApps = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Panel_CITRIXSRV = New System.Windows.Forms.Panel()
        Me.ListBoxCTXSRVWG = New System.Windows.Forms.ListView()
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListBox_SRVApps = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label_CTXSRVId = New System.Windows.Forms.Label()
        Me.Label_CTXSRVInstDate = New System.Windows.Forms.Label()
        Me.Label_CTXSRVEd = New System.Windows.Forms.Label()
        Me.Label_CTXSRVVer = New System.Windows.Forms.Label()
        Me.Label_CTXSRVLogons = New System.Windows.Forms.Label()
        Me.Label_CTXSRVEP = New System.Windows.Forms.Label()
        Me.Label_CTXSRVZone = New System.Windows.Forms.Label()
        Me.Label_CTXSRVLicSrv = New System.Windows.Forms.Label()
        Me.Label_108 = New System.Windows.Forms.Label()
        Me.Label_109 = New System.Windows.Forms.Label()
        Me.Label_107 = New System.Windows.Forms.Label()
        Me.Label_105 = New System.Windows.Forms.Label()
        Me.Label_106 = New System.Windows.Forms.Label()
        Me.Label_103 = New System.Windows.Forms.Label()
        Me.Label_101 = New System.Windows.Forms.Label()
        Me.Label_102 = New System.Windows.Forms.Label()
        Me.Label_100 = New System.Windows.Forms.Label()
        Me.Label_CTXSRVNAME = New System.Windows.Forms.Label()
        Me.Label_CTXSRVSessCount = New System.Windows.Forms.Label()
        Me.PanelCTXWorkerGroup = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ListBox_CTXWGAPPS = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListBox_CTXWGSERVERS = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListBox_CTXWGGroups = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListBox_CTXWGOU = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label_CTXWGDESC = New System.Windows.Forms.Label()
        Me.Label_CTXWGID = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label_CTXWGNAME = New System.Windows.Forms.Label()
        Me.Button_AppVReport = New System.Windows.Forms.Button()
        Me.ContextMenuStrip_XA6FARMApp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddServerWorkerGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveServerWorkerGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindAppVPackageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip_XA6FARMRoot = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_Appfolder = New System.Windows.Forms.Panel()
        Me.ListView_Appfolder = New System.Windows.Forms.ListView()
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label_CTXAppfolder = New System.Windows.Forms.Label()
        Me.Panel_SRVFolder = New System.Windows.Forms.Panel()
        Me.ListView_SRVFolder = New System.Windows.Forms.ListView()
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label_CTXSRVFolder = New System.Windows.Forms.Label()
        Me.Panel_WGFolder = New System.Windows.Forms.Panel()
        Me.ListView_WGFolder = New System.Windows.Forms.ListView()
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label_CTXWGFolder = New System.Windows.Forms.Label()
        Me.ContextMenu_MainWindow = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label_AppVTotalPacks = New System.Windows.Forms.Label()
        Me.Label_AppVTotalApps = New System.Windows.Forms.Label()
        Me.Label_appvsrvr = New System.Windows.Forms.Label()
        Me.Panel_AppVInfo = New System.Windows.Forms.Panel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Panel_AppVReports = New System.Windows.Forms.Panel()
        Me.RadioButton_AppVRep2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_AppVRep1 = New System.Windows.Forms.RadioButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel_CITRIX.SuspendLayout()
        Me.Panel_APPV.SuspendLayout()
        Me.Panel_APPVPROPS.SuspendLayout()
        Me.Panel_APPVTARGET.SuspendLayout()
        CType(Me.PictureBox_appicon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_CITRIXAPP.SuspendLayout()
        Me.Panel_CitrixInfo.SuspendLayout()
        Me.Panel_CTXReports.SuspendLayout()
        Me.Panel_CITRIXSRV.SuspendLayout()
        Me.PanelCTXWorkerGroup.SuspendLayout()
        Me.ContextMenuStrip_XA6FARMApp.SuspendLayout()
        Me.ContextMenuStrip_XA6FARMRoot.SuspendLayout()
        Me.Panel_Appfolder.SuspendLayout()
        Me.Panel_SRVFolder.SuspendLayout()
        Me.Panel_WGFolder.SuspendLayout()
        Me.ContextMenu_MainWindow.SuspendLayout()
        Me.Panel_AppVInfo.SuspendLayout()
        Me.Panel_AppVReports.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel_CITRIX
        '
        Me.Panel_CITRIX.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel_CITRIX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_CITRIX.Controls.Add(Me.Button_RefreshXenApp)
        Me.Panel_CITRIX.Controls.Add(Me.TextBox_XenAppDC)
        Me.Panel_CITRIX.Controls.Add(Me.Label2)
        Me.Panel_CITRIX.Controls.Add(Me.TreeView_XA6Farm)
        Me.Panel_CITRIX.Location = New System.Drawing.Point(3, 3)
        Me.Panel_CITRIX.MinimumSize = New System.Drawing.Size(280, 322)
        Me.Panel_CITRIX.Name = "Panel_CITRIX"
        Me.Panel_CITRIX.Size = New System.Drawing.Size(280, 322)
        Me.Panel_CITRIX.TabIndex = 0
        '
        'Button_RefreshXenApp
        '
        Me.Button_RefreshXenApp.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Button_RefreshXenApp.ImageIndex = 9
        Me.Button_RefreshXenApp.ImageList = Me.ImageList1
        Me.Button_RefreshXenApp.Location = New System.Drawing.Point(254, 32)
        Me.Button_RefreshXenApp.Name = "Button_RefreshXenApp"
        Me.Button_RefreshXenApp.Size = New System.Drawing.Size(20, 20)
        Me.Button_RefreshXenApp.TabIndex = 5
        Me.Button_RefreshXenApp.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Button_RefreshXenApp, "Connect / Refresh")
        Me.Button_RefreshXenApp.UseVisualStyleBackColor = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "folder.ico")
        Me.ImageList1.Images.SetKeyName(1, "DelGroup.ico")
        Me.ImageList1.Images.SetKeyName(2, "xenapp.ico")
        Me.ImageList1.Images.SetKeyName(3, "appnode.ico")
        Me.ImageList1.Images.SetKeyName(4, "DelGroups.ico")
        Me.ImageList1.Images.SetKeyName(5, "App-V.ico")
        Me.ImageList1.Images.SetKeyName(6, "appv3.ico")
        Me.ImageList1.Images.SetKeyName(7, "scut.ico")
        Me.ImageList1.Images.SetKeyName(8, "XDAppVIco2.ico")
        Me.ImageList1.Images.SetKeyName(9, "refresh.ico")
        Me.ImageList1.Images.SetKeyName(10, "wgroup.ico")
        Me.ImageList1.Images.SetKeyName(11, "ou.ico")
        Me.ImageList1.Images.SetKeyName(12, "wgroup2.ico")
        Me.ImageList1.Images.SetKeyName(13, "pdesktop.ico")
        Me.ImageList1.Images.SetKeyName(14, "users.ico")
        Me.ImageList1.Images.SetKeyName(15, "xafarm.ico")
        Me.ImageList1.Images.SetKeyName(16, "help.ico")
        '
        'TextBox_XenAppDC
        '
        Me.TextBox_XenAppDC.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_XenAppDC.Location = New System.Drawing.Point(5, 32)
        Me.TextBox_XenAppDC.MaximumSize = New System.Drawing.Size(245, 20)
        Me.TextBox_XenAppDC.MinimumSize = New System.Drawing.Size(245, 20)
        Me.TextBox_XenAppDC.Name = "TextBox_XenAppDC"
        Me.TextBox_XenAppDC.Size = New System.Drawing.Size(245, 20)
        Me.TextBox_XenAppDC.TabIndex = 4
        Me.TextBox_XenAppDC.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(179, 26)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Citrix XenApp Farm"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TreeView_XA6Farm
        '
        Me.TreeView_XA6Farm.BackColor = System.Drawing.SystemColors.Control
        Me.TreeView_XA6Farm.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView_XA6Farm.ImageIndex = 0
        Me.TreeView_XA6Farm.ImageList = Me.ImageList1
        Me.TreeView_XA6Farm.Location = New System.Drawing.Point(5, 56)
        Me.TreeView_XA6Farm.MinimumSize = New System.Drawing.Size(269, 260)
        Me.TreeView_XA6Farm.Name = "TreeView_XA6Farm"
        Me.TreeView_XA6Farm.SelectedImageIndex = 0
        Me.TreeView_XA6Farm.Size = New System.Drawing.Size(269, 260)
        Me.TreeView_XA6Farm.TabIndex = 0
        '
        'Panel_APPV
        '
        Me.Panel_APPV.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel_APPV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_APPV.Controls.Add(Me.Button_RefreshAppV)
        Me.Panel_APPV.Controls.Add(Me.TextBox_AppVMgmtSvr)
        Me.Panel_APPV.Controls.Add(Me.Label1)
        Me.Panel_APPV.Controls.Add(Me.TreeView_AppV)
        Me.Panel_APPV.Location = New System.Drawing.Point(3, 328)
        Me.Panel_APPV.MinimumSize = New System.Drawing.Size(280, 355)
        Me.Panel_APPV.Name = "Panel_APPV"
        Me.Panel_APPV.Size = New System.Drawing.Size(280, 355)
        Me.Panel_APPV.TabIndex = 2
        '
        'Button_RefreshAppV
        '
        Me.Button_RefreshAppV.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Button_RefreshAppV.ImageIndex = 9
        Me.Button_RefreshAppV.ImageList = Me.ImageList1
        Me.Button_RefreshAppV.Location = New System.Drawing.Point(254, 32)
        Me.Button_RefreshAppV.Name = "Button_RefreshAppV"
        Me.Button_RefreshAppV.Size = New System.Drawing.Size(20, 20)
        Me.Button_RefreshAppV.TabIndex = 3
        Me.Button_RefreshAppV.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Button_RefreshAppV, "Connect / Refresh")
        Me.Button_RefreshAppV.UseVisualStyleBackColor = False
        '
        'TextBox_AppVMgmtSvr
        '
        Me.TextBox_AppVMgmtSvr.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_AppVMgmtSvr.Location = New System.Drawing.Point(5, 32)
        Me.TextBox_AppVMgmtSvr.MaximumSize = New System.Drawing.Size(245, 20)
        Me.TextBox_AppVMgmtSvr.MinimumSize = New System.Drawing.Size(245, 20)
        Me.TextBox_AppVMgmtSvr.Name = "TextBox_AppVMgmtSvr"
        Me.TextBox_AppVMgmtSvr.Size = New System.Drawing.Size(245, 20)
        Me.TextBox_AppVMgmtSvr.TabIndex = 2
        Me.TextBox_AppVMgmtSvr.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(236, 26)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Microsoft App-V Packages"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TreeView_AppV
        '
        Me.TreeView_AppV.BackColor = System.Drawing.SystemColors.Control
        Me.TreeView_AppV.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView_AppV.ImageIndex = 0
        Me.TreeView_AppV.ImageList = Me.ImageList1
        Me.TreeView_AppV.Location = New System.Drawing.Point(5, 56)
        Me.TreeView_AppV.MinimumSize = New System.Drawing.Size(269, 292)
        Me.TreeView_AppV.Name = "TreeView_AppV"
        Me.TreeView_AppV.SelectedImageIndex = 0
        Me.TreeView_AppV.Size = New System.Drawing.Size(269, 294)
        Me.TreeView_AppV.TabIndex = 2
        '
        'Panel_APPVPROPS
        '
        Me.Panel_APPVPROPS.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel_APPVPROPS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_APPVPROPS.Controls.Add(Me.Button_AppVPackView)
        Me.Panel_APPVPROPS.Controls.Add(Me.ListView_AppVCTXApps)
        Me.Panel_APPVPROPS.Controls.Add(Me.ListBox_AppVUsers)
        Me.Panel_APPVPROPS.Controls.Add(Me.Button_SyncPack)
        Me.Panel_APPVPROPS.Controls.Add(Me.Panel_APPVTARGET)
        Me.Panel_APPVPROPS.Controls.Add(Me.Label_APPVPAckageID)
        Me.Panel_APPVPROPS.Controls.Add(Me.Label_APPVVersionGUID)
        Me.Panel_APPVPROPS.Controls.Add(Me.Label_APPVVersion)
        Me.Panel_APPVPROPS.Controls.Add(Me.Label_APPVEnabled)
        Me.Panel_APPVPROPS.Controls.Add(Me.Label_APPVPackageURL)
        Me.Panel_APPVPROPS.Controls.Add(Me.Label_APPVPAckageGUID)
        Me.Panel_APPVPROPS.Controls.Add(Me.Label10)
        Me.Panel_APPVPROPS.Controls.Add(Me.Label9)
        Me.Panel_APPVPROPS.Controls.Add(Me.Label8)
        Me.Panel_APPVPROPS.Controls.Add(Me.Label7)
        Me.Panel_APPVPROPS.Controls.Add(Me.Label6)
        Me.Panel_APPVPROPS.Controls.Add(Me.Label5)
        Me.Panel_APPVPROPS.Controls.Add(Me.Label_APPVPROPS)
        Me.Panel_APPVPROPS.Location = New System.Drawing.Point(286, 328)
        Me.Panel_APPVPROPS.MinimumSize = New System.Drawing.Size(714, 355)
        Me.Panel_APPVPROPS.Name = "Panel_APPVPROPS"
        Me.Panel_APPVPROPS.Size = New System.Drawing.Size(714, 355)
        Me.Panel_APPVPROPS.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.Panel_APPVPROPS, "App-V Package")
        Me.Panel_APPVPROPS.Visible = False
        '
        'Button_AppVPackView
        '
        Me.Button_AppVPackView.BackColor = System.Drawing.SystemColors.Control
        Me.Button_AppVPackView.Location = New System.Drawing.Point(576, 3)
        Me.Button_AppVPackView.MinimumSize = New System.Drawing.Size(64, 23)
        Me.Button_AppVPackView.Name = "Button_AppVPackView"
        Me.Button_AppVPackView.Size = New System.Drawing.Size(64, 23)
        Me.Button_AppVPackView.TabIndex = 52
        Me.Button_AppVPackView.TabStop = False
        Me.Button_AppVPackView.Text = "View"
        Me.ToolTip1.SetToolTip(Me.Button_AppVPackView, "Synchronise / Update Application")
        Me.Button_AppVPackView.UseVisualStyleBackColor = False
        '
        'ListView_AppVCTXApps
        '
        Me.ListView_AppVCTXApps.AllowColumnReorder = True
        Me.ListView_AppVCTXApps.BackColor = System.Drawing.SystemColors.Control
        Me.ListView_AppVCTXApps.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader14})
        Me.ListView_AppVCTXApps.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView_AppVCTXApps.LabelWrap = False
        Me.ListView_AppVCTXApps.Location = New System.Drawing.Point(241, 121)
        Me.ListView_AppVCTXApps.MinimumSize = New System.Drawing.Size(230, 90)
        Me.ListView_AppVCTXApps.MultiSelect = False
        Me.ListView_AppVCTXApps.Name = "ListView_AppVCTXApps"
        Me.ListView_AppVCTXApps.Size = New System.Drawing.Size(230, 90)
        Me.ListView_AppVCTXApps.SmallImageList = Me.ImageList1
        Me.ListView_AppVCTXApps.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView_AppVCTXApps.TabIndex = 51
        Me.ListView_AppVCTXApps.TabStop = False
        Me.ListView_AppVCTXApps.UseCompatibleStateImageBehavior = False
        Me.ListView_AppVCTXApps.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Citrix Applications"
        Me.ColumnHeader14.Width = 220
        '
        'ListBox_AppVUsers
        '
        Me.ListBox_AppVUsers.AllowColumnReorder = True
        Me.ListBox_AppVUsers.BackColor = System.Drawing.SystemColors.Control
        Me.ListBox_AppVUsers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10})
        Me.ListBox_AppVUsers.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox_AppVUsers.LabelWrap = False
        Me.ListBox_AppVUsers.Location = New System.Drawing.Point(5, 121)
        Me.ListBox_AppVUsers.MinimumSize = New System.Drawing.Size(230, 90)
        Me.ListBox_AppVUsers.MultiSelect = False
        Me.ListBox_AppVUsers.Name = "ListBox_AppVUsers"
        Me.ListBox_AppVUsers.Size = New System.Drawing.Size(230, 90)
        Me.ListBox_AppVUsers.SmallImageList = Me.ImageList1
        Me.ListBox_AppVUsers.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListBox_AppVUsers.TabIndex = 48
        Me.ListBox_AppVUsers.TabStop = False
        Me.ListBox_AppVUsers.UseCompatibleStateImageBehavior = False
        Me.ListBox_AppVUsers.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Assigned Groups"
        Me.ColumnHeader10.Width = 220
        '
        'Button_SyncPack
        '
        Me.Button_SyncPack.BackColor = System.Drawing.SystemColors.Control
        Me.Button_SyncPack.Location = New System.Drawing.Point(644, 3)
        Me.Button_SyncPack.MinimumSize = New System.Drawing.Size(64, 23)
        Me.Button_SyncPack.Name = "Button_SyncPack"
        Me.Button_SyncPack.Size = New System.Drawing.Size(64, 23)
        Me.Button_SyncPack.TabIndex = 34
        Me.Button_SyncPack.TabStop = False
        Me.Button_SyncPack.Text = "Sync"
        Me.ToolTip1.SetToolTip(Me.Button_SyncPack, "Synchronise / Update Application")
        Me.Button_SyncPack.UseVisualStyleBackColor = False
        Me.Button_SyncPack.Visible = False
        '
        'Panel_APPVTARGET
        '
        Me.Panel_APPVTARGET.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel_APPVTARGET.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_APPVTARGET.Controls.Add(Me.PictureBox_appicon)
        Me.Panel_APPVTARGET.Controls.Add(Me.Label_APPVTPROPS)
        Me.Panel_APPVTARGET.Controls.Add(Me.Button_Publish)
        Me.Panel_APPVTARGET.Controls.Add(Me.Label_APPVTICON)
        Me.Panel_APPVTARGET.Controls.Add(Me.Label_APPVTDESC)
        Me.Panel_APPVTARGET.Controls.Add(Me.Label_APPVTENABLED)
        Me.Panel_APPVTARGET.Controls.Add(Me.Label_APPVTWORKDIR)
        Me.Panel_APPVTARGET.Controls.Add(Me.Label_APPVTARGS)
        Me.Panel_APPVTARGET.Controls.Add(Me.Label_APPVTARGET)
        Me.Panel_APPVTARGET.Controls.Add(Me.Label16)
        Me.Panel_APPVTARGET.Controls.Add(Me.Label15)
        Me.Panel_APPVTARGET.Controls.Add(Me.Label14)
        Me.Panel_APPVTARGET.Controls.Add(Me.Label13)
        Me.Panel_APPVTARGET.Controls.Add(Me.Label12)
        Me.Panel_APPVTARGET.Location = New System.Drawing.Point(5, 215)
        Me.Panel_APPVTARGET.MinimumSize = New System.Drawing.Size(703, 134)
        Me.Panel_APPVTARGET.Name = "Panel_APPVTARGET"
        Me.Panel_APPVTARGET.Size = New System.Drawing.Size(703, 134)
        Me.Panel_APPVTARGET.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.Panel_APPVTARGET, "App-V Application")
        Me.Panel_APPVTARGET.Visible = False
        '
        'PictureBox_appicon
        '
        Me.PictureBox_appicon.Location = New System.Drawing.Point(600, 3)
        Me.PictureBox_appicon.MinimumSize = New System.Drawing.Size(32, 32)
        Me.PictureBox_appicon.Name = "PictureBox_appicon"
        Me.PictureBox_appicon.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox_appicon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_appicon.TabIndex = 45
        Me.PictureBox_appicon.TabStop = False
        '
        'Label_APPVTPROPS
        '
        Me.Label_APPVTPROPS.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label_APPVTPROPS.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_APPVTPROPS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_APPVTPROPS.Location = New System.Drawing.Point(3, 3)
        Me.Label_APPVTPROPS.MinimumSize = New System.Drawing.Size(589, 23)
        Me.Label_APPVTPROPS.Name = "Label_APPVTPROPS"
        Me.Label_APPVTPROPS.Size = New System.Drawing.Size(589, 23)
        Me.Label_APPVTPROPS.TabIndex = 33
        Me.Label_APPVTPROPS.Text = "Properties"
        Me.Label_APPVTPROPS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button_Publish
        '
        Me.Button_Publish.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Publish.Location = New System.Drawing.Point(636, 3)
        Me.Button_Publish.MinimumSize = New System.Drawing.Size(64, 23)
        Me.Button_Publish.Name = "Button_Publish"
        Me.Button_Publish.Size = New System.Drawing.Size(64, 23)
        Me.Button_Publish.TabIndex = 4
        Me.Button_Publish.Text = "Publish"
        Me.ToolTip1.SetToolTip(Me.Button_Publish, "Publish Application")
        Me.Button_Publish.UseVisualStyleBackColor = False
        '
        'Label_APPVTICON
        '
        Me.Label_APPVTICON.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_APPVTICON.Location = New System.Drawing.Point(652, 108)
        Me.Label_APPVTICON.Name = "Label_APPVTICON"
        Me.Label_APPVTICON.Size = New System.Drawing.Size(38, 18)
        Me.Label_APPVTICON.TabIndex = 26
        Me.Label_APPVTICON.Text = "Icon:"
        Me.Label_APPVTICON.Visible = False
        '
        'Label_APPVTDESC
        '
        Me.Label_APPVTDESC.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_APPVTDESC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_APPVTDESC.Location = New System.Drawing.Point(160, 110)
        Me.Label_APPVTDESC.MinimumSize = New System.Drawing.Size(536, 18)
        Me.Label_APPVTDESC.Name = "Label_APPVTDESC"
        Me.Label_APPVTDESC.Size = New System.Drawing.Size(536, 18)
        Me.Label_APPVTDESC.TabIndex = 25
        Me.Label_APPVTDESC.Text = "Description:"
        Me.Label_APPVTDESC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_APPVTENABLED
        '
        Me.Label_APPVTENABLED.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_APPVTENABLED.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_APPVTENABLED.Location = New System.Drawing.Point(160, 30)
        Me.Label_APPVTENABLED.Name = "Label_APPVTENABLED"
        Me.Label_APPVTENABLED.Size = New System.Drawing.Size(150, 18)
        Me.Label_APPVTENABLED.TabIndex = 24
        Me.Label_APPVTENABLED.Text = "Enabled:"
        Me.Label_APPVTENABLED.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_APPVTWORKDIR
        '
        Me.Label_APPVTWORKDIR.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_APPVTWORKDIR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_APPVTWORKDIR.Location = New System.Drawing.Point(160, 70)
        Me.Label_APPVTWORKDIR.MinimumSize = New System.Drawing.Size(536, 18)
        Me.Label_APPVTWORKDIR.Name = "Label_APPVTWORKDIR"
        Me.Label_APPVTWORKDIR.Size = New System.Drawing.Size(536, 18)
        Me.Label_APPVTWORKDIR.TabIndex = 23
        Me.Label_APPVTWORKDIR.Text = "Working Directory:"
        Me.Label_APPVTWORKDIR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_APPVTARGS
        '
        Me.Label_APPVTARGS.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_APPVTARGS.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_APPVTARGS.Location = New System.Drawing.Point(160, 50)
        Me.Label_APPVTARGS.MinimumSize = New System.Drawing.Size(536, 18)
        Me.Label_APPVTARGS.Name = "Label_APPVTARGS"
        Me.Label_APPVTARGS.Size = New System.Drawing.Size(536, 18)
        Me.Label_APPVTARGS.TabIndex = 22
        Me.Label_APPVTARGS.Text = "Arguments:"
        Me.Label_APPVTARGS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_APPVTARGET
        '
        Me.Label_APPVTARGET.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_APPVTARGET.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_APPVTARGET.Location = New System.Drawing.Point(160, 90)
        Me.Label_APPVTARGET.MinimumSize = New System.Drawing.Size(536, 18)
        Me.Label_APPVTARGET.Name = "Label_APPVTARGET"
        Me.Label_APPVTARGET.Size = New System.Drawing.Size(536, 18)
        Me.Label_APPVTARGET.TabIndex = 21
        Me.Label_APPVTARGET.Text = "Target:"
        Me.Label_APPVTARGET.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.LightBlue
        Me.Label16.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label16.Location = New System.Drawing.Point(5, 70)
        Me.Label16.MinimumSize = New System.Drawing.Size(149, 19)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(149, 19)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "Working Directory:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.LightBlue
        Me.Label15.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Location = New System.Drawing.Point(5, 30)
        Me.Label15.MinimumSize = New System.Drawing.Size(149, 19)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(149, 19)
        Me.Label15.TabIndex = 19
        Me.Label15.Text = "Enabled:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.LightBlue
        Me.Label14.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label14.Location = New System.Drawing.Point(5, 110)
        Me.Label14.MinimumSize = New System.Drawing.Size(149, 19)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(149, 19)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "Description:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Location = New System.Drawing.Point(5, 50)
        Me.Label13.MinimumSize = New System.Drawing.Size(149, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(149, 19)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "Arguments:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.Location = New System.Drawing.Point(5, 90)
        Me.Label12.MinimumSize = New System.Drawing.Size(149, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(149, 19)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Target:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_APPVPAckageID
        '
        Me.Label_APPVPAckageID.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_APPVPAckageID.Location = New System.Drawing.Point(607, 32)
        Me.Label_APPVPAckageID.MinimumSize = New System.Drawing.Size(96, 18)
        Me.Label_APPVPAckageID.Name = "Label_APPVPAckageID"
        Me.Label_APPVPAckageID.Size = New System.Drawing.Size(96, 18)
        Me.Label_APPVPAckageID.TabIndex = 13
        Me.Label_APPVPAckageID.Text = "APPVPAckageID"
        Me.Label_APPVPAckageID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_APPVVersionGUID
        '
        Me.Label_APPVVersionGUID.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_APPVVersionGUID.Location = New System.Drawing.Point(160, 72)
        Me.Label_APPVVersionGUID.MinimumSize = New System.Drawing.Size(280, 18)
        Me.Label_APPVVersionGUID.Name = "Label_APPVVersionGUID"
        Me.Label_APPVVersionGUID.Size = New System.Drawing.Size(280, 18)
        Me.Label_APPVVersionGUID.TabIndex = 12
        Me.Label_APPVVersionGUID.Text = "APPVVersionGUID"
        Me.Label_APPVVersionGUID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_APPVVersion
        '
        Me.Label_APPVVersion.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_APPVVersion.Location = New System.Drawing.Point(607, 52)
        Me.Label_APPVVersion.MinimumSize = New System.Drawing.Size(96, 18)
        Me.Label_APPVVersion.Name = "Label_APPVVersion"
        Me.Label_APPVVersion.Size = New System.Drawing.Size(96, 18)
        Me.Label_APPVVersion.TabIndex = 11
        Me.Label_APPVVersion.Text = "APPVVersion"
        Me.Label_APPVVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_APPVEnabled
        '
        Me.Label_APPVEnabled.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_APPVEnabled.Location = New System.Drawing.Point(160, 32)
        Me.Label_APPVEnabled.MinimumSize = New System.Drawing.Size(280, 18)
        Me.Label_APPVEnabled.Name = "Label_APPVEnabled"
        Me.Label_APPVEnabled.Size = New System.Drawing.Size(280, 18)
        Me.Label_APPVEnabled.TabIndex = 10
        Me.Label_APPVEnabled.Text = "APPVEnabled"
        Me.Label_APPVEnabled.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_APPVPackageURL
        '
        Me.Label_APPVPackageURL.AutoSize = True
        Me.Label_APPVPackageURL.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_APPVPackageURL.Location = New System.Drawing.Point(160, 92)
        Me.Label_APPVPackageURL.MinimumSize = New System.Drawing.Size(545, 18)
        Me.Label_APPVPackageURL.Name = "Label_APPVPackageURL"
        Me.Label_APPVPackageURL.Size = New System.Drawing.Size(545, 18)
        Me.Label_APPVPackageURL.TabIndex = 9
        Me.Label_APPVPackageURL.Text = "APPVPackageURL"
        Me.Label_APPVPackageURL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_APPVPAckageGUID
        '
        Me.Label_APPVPAckageGUID.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_APPVPAckageGUID.Location = New System.Drawing.Point(160, 52)
        Me.Label_APPVPAckageGUID.MinimumSize = New System.Drawing.Size(280, 18)
        Me.Label_APPVPAckageGUID.Name = "Label_APPVPAckageGUID"
        Me.Label_APPVPAckageGUID.Size = New System.Drawing.Size(280, 18)
        Me.Label_APPVPAckageGUID.TabIndex = 8
        Me.Label_APPVPAckageGUID.Text = "APPVPAckageGUID"
        Me.Label_APPVPAckageGUID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.LightBlue
        Me.Label10.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(5, 32)
        Me.Label10.MinimumSize = New System.Drawing.Size(149, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(149, 19)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Enabled:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(5, 92)
        Me.Label9.MinimumSize = New System.Drawing.Size(149, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(149, 19)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Package URL:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(452, 52)
        Me.Label8.MinimumSize = New System.Drawing.Size(149, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(149, 19)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Version:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.LightBlue
        Me.Label7.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(452, 32)
        Me.Label7.MinimumSize = New System.Drawing.Size(149, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(149, 19)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Package ID:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.LightBlue
        Me.Label6.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(5, 72)
        Me.Label6.MinimumSize = New System.Drawing.Size(149, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(149, 19)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Version GUID:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 52)
        Me.Label5.MinimumSize = New System.Drawing.Size(149, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(149, 19)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Package GUID:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_APPVPROPS
        '
        Me.Label_APPVPROPS.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label_APPVPROPS.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_APPVPROPS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_APPVPROPS.Location = New System.Drawing.Point(3, 3)
        Me.Label_APPVPROPS.MinimumSize = New System.Drawing.Size(637, 23)
        Me.Label_APPVPROPS.Name = "Label_APPVPROPS"
        Me.Label_APPVPROPS.Size = New System.Drawing.Size(637, 23)
        Me.Label_APPVPROPS.TabIndex = 1
        Me.Label_APPVPROPS.Text = "Properties"
        Me.Label_APPVPROPS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_CITRIXAPP
        '
        Me.Panel_CITRIXAPP.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel_CITRIXAPP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_CITRIXAPP.Controls.Add(Me.Button_CTXENDIS)
        Me.Panel_CITRIXAPP.Controls.Add(Me.ListBox_CTXWGroups)
        Me.Panel_CITRIXAPP.Controls.Add(Me.ListBox_CTXSERVERS)
        Me.Panel_CITRIXAPP.Controls.Add(Me.ListBox_CTXUsers)
        Me.Panel_CITRIXAPP.Controls.Add(Me.Label_CTXAPPTYPE)
        Me.Panel_CITRIXAPP.Controls.Add(Me.Label_CTXAddToClientStartMenu)
        Me.Panel_CITRIXAPP.Controls.Add(Me.Label_CTXWORKDIR)
        Me.Panel_CITRIXAPP.Controls.Add(Me.Label_CTXCOmm)
        Me.Panel_CITRIXAPP.Controls.Add(Me.Label_CTXENABLED)
        Me.Panel_CITRIXAPP.Controls.Add(Me.Label_CTXBrName)
        Me.Panel_CITRIXAPP.Controls.Add(Me.Label_CTXDESC)
        Me.Panel_CITRIXAPP.Controls.Add(Me.Label_CTXStartMenuFolder)
        Me.Panel_CITRIXAPP.Controls.Add(Me.Label_CTXAddToClientDesktop)
        Me.Panel_CITRIXAPP.Controls.Add(Me.Label25)
        Me.Panel_CITRIXAPP.Controls.Add(Me.Label23)
        Me.Panel_CITRIXAPP.Controls.Add(Me.Label21)
        Me.Panel_CITRIXAPP.Controls.Add(Me.Label19)
        Me.Panel_CITRIXAPP.Controls.Add(Me.Label29)
        Me.Panel_CITRIXAPP.Controls.Add(Me.Label34)
        Me.Panel_CITRIXAPP.Controls.Add(Me.Label35)
        Me.Panel_CITRIXAPP.Controls.Add(Me.Label51)
        Me.Panel_CITRIXAPP.Controls.Add(Me.Label49)
        Me.Panel_CITRIXAPP.Controls.Add(Me.Label50)
        Me.Panel_CITRIXAPP.Controls.Add(Me.Label48)
        Me.Panel_CITRIXAPP.Controls.Add(Me.Label_CTXPROPS)
        Me.Panel_CITRIXAPP.Controls.Add(Me.Label_CTXAPPID)
        Me.Panel_CITRIXAPP.Controls.Add(Me.Label_CTXClientFolder)
        Me.Panel_CITRIXAPP.Location = New System.Drawing.Point(286, 3)
        Me.Panel_CITRIXAPP.MinimumSize = New System.Drawing.Size(714, 322)
        Me.Panel_CITRIXAPP.Name = "Panel_CITRIXAPP"
        Me.Panel_CITRIXAPP.Size = New System.Drawing.Size(714, 322)
        Me.Panel_CITRIXAPP.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.Panel_CITRIXAPP, "Published Application")
        Me.Panel_CITRIXAPP.Visible = False
        '
        'Button_CTXENDIS
        '
        Me.Button_CTXENDIS.BackColor = System.Drawing.SystemColors.Control
        Me.Button_CTXENDIS.Location = New System.Drawing.Point(260, 32)
        Me.Button_CTXENDIS.MinimumSize = New System.Drawing.Size(64, 23)
        Me.Button_CTXENDIS.Name = "Button_CTXENDIS"
        Me.Button_CTXENDIS.Size = New System.Drawing.Size(64, 23)
        Me.Button_CTXENDIS.TabIndex = 49
        Me.Button_CTXENDIS.Text = "Disable"
        Me.ToolTip1.SetToolTip(Me.Button_CTXENDIS, "Publish Application")
        Me.Button_CTXENDIS.UseVisualStyleBackColor = False
        '
        'ListBox_CTXWGroups
        '
        Me.ListBox_CTXWGroups.AllowColumnReorder = True
        Me.ListBox_CTXWGroups.BackColor = System.Drawing.SystemColors.Control
        Me.ListBox_CTXWGroups.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9})
        Me.ListBox_CTXWGroups.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox_CTXWGroups.LabelWrap = False
        Me.ListBox_CTXWGroups.Location = New System.Drawing.Point(478, 224)
        Me.ListBox_CTXWGroups.MinimumSize = New System.Drawing.Size(230, 92)
        Me.ListBox_CTXWGroups.MultiSelect = False
        Me.ListBox_CTXWGroups.Name = "ListBox_CTXWGroups"
        Me.ListBox_CTXWGroups.Size = New System.Drawing.Size(230, 92)
        Me.ListBox_CTXWGroups.SmallImageList = Me.ImageList1
        Me.ListBox_CTXWGroups.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListBox_CTXWGroups.TabIndex = 48
        Me.ListBox_CTXWGroups.TabStop = False
        Me.ListBox_CTXWGroups.UseCompatibleStateImageBehavior = False
        Me.ListBox_CTXWGroups.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Worker Groups"
        Me.ColumnHeader9.Width = 220
        '
        'ListBox_CTXSERVERS
        '
        Me.ListBox_CTXSERVERS.AllowColumnReorder = True
        Me.ListBox_CTXSERVERS.BackColor = System.Drawing.SystemColors.Control
        Me.ListBox_CTXSERVERS.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8})
        Me.ListBox_CTXSERVERS.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox_CTXSERVERS.LabelWrap = False
        Me.ListBox_CTXSERVERS.Location = New System.Drawing.Point(242, 224)
        Me.ListBox_CTXSERVERS.MinimumSize = New System.Drawing.Size(230, 92)
        Me.ListBox_CTXSERVERS.MultiSelect = False
        Me.ListBox_CTXSERVERS.Name = "ListBox_CTXSERVERS"
        Me.ListBox_CTXSERVERS.Size = New System.Drawing.Size(230, 92)
        Me.ListBox_CTXSERVERS.SmallImageList = Me.ImageList1
        Me.ListBox_CTXSERVERS.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListBox_CTXSERVERS.TabIndex = 47
        Me.ListBox_CTXSERVERS.TabStop = False
        Me.ListBox_CTXSERVERS.UseCompatibleStateImageBehavior = False
        Me.ListBox_CTXSERVERS.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Servers"
        Me.ColumnHeader8.Width = 220
        '
        'ListBox_CTXUsers
        '
        Me.ListBox_CTXUsers.AllowColumnReorder = True
        Me.ListBox_CTXUsers.BackColor = System.Drawing.SystemColors.Control
        Me.ListBox_CTXUsers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7})
        Me.ListBox_CTXUsers.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox_CTXUsers.LabelWrap = False
        Me.ListBox_CTXUsers.Location = New System.Drawing.Point(5, 224)
        Me.ListBox_CTXUsers.MinimumSize = New System.Drawing.Size(230, 92)
        Me.ListBox_CTXUsers.MultiSelect = False
        Me.ListBox_CTXUsers.Name = "ListBox_CTXUsers"
        Me.ListBox_CTXUsers.Size = New System.Drawing.Size(230, 92)
        Me.ListBox_CTXUsers.SmallImageList = Me.ImageList1
        Me.ListBox_CTXUsers.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListBox_CTXUsers.TabIndex = 46
        Me.ListBox_CTXUsers.TabStop = False
        Me.ListBox_CTXUsers.UseCompatibleStateImageBehavior = False
        Me.ListBox_CTXUsers.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Assigned Groups"
        Me.ColumnHeader7.Width = 220
        '
        'Label_CTXAPPTYPE
        '
        Me.Label_CTXAPPTYPE.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXAPPTYPE.Location = New System.Drawing.Point(150, 132)
        Me.Label_CTXAPPTYPE.MinimumSize = New System.Drawing.Size(300, 18)
        Me.Label_CTXAPPTYPE.Name = "Label_CTXAPPTYPE"
        Me.Label_CTXAPPTYPE.Size = New System.Drawing.Size(300, 18)
        Me.Label_CTXAPPTYPE.TabIndex = 32
        Me.Label_CTXAPPTYPE.Text = "CTXAPPTYPE"
        Me.Label_CTXAPPTYPE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_CTXAddToClientStartMenu
        '
        Me.Label_CTXAddToClientStartMenu.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXAddToClientStartMenu.Location = New System.Drawing.Point(597, 32)
        Me.Label_CTXAddToClientStartMenu.MinimumSize = New System.Drawing.Size(106, 18)
        Me.Label_CTXAddToClientStartMenu.Name = "Label_CTXAddToClientStartMenu"
        Me.Label_CTXAddToClientStartMenu.Size = New System.Drawing.Size(106, 18)
        Me.Label_CTXAddToClientStartMenu.TabIndex = 41
        Me.Label_CTXAddToClientStartMenu.Text = "AddToClientStartMenu"
        Me.Label_CTXAddToClientStartMenu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_CTXWORKDIR
        '
        Me.Label_CTXWORKDIR.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXWORKDIR.Location = New System.Drawing.Point(150, 172)
        Me.Label_CTXWORKDIR.MinimumSize = New System.Drawing.Size(550, 18)
        Me.Label_CTXWORKDIR.Name = "Label_CTXWORKDIR"
        Me.Label_CTXWORKDIR.Size = New System.Drawing.Size(550, 18)
        Me.Label_CTXWORKDIR.TabIndex = 33
        Me.Label_CTXWORKDIR.Text = "CTXWORKDIR"
        Me.Label_CTXWORKDIR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_CTXCOmm
        '
        Me.Label_CTXCOmm.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXCOmm.Location = New System.Drawing.Point(150, 152)
        Me.Label_CTXCOmm.MinimumSize = New System.Drawing.Size(550, 18)
        Me.Label_CTXCOmm.Name = "Label_CTXCOmm"
        Me.Label_CTXCOmm.Size = New System.Drawing.Size(550, 18)
        Me.Label_CTXCOmm.TabIndex = 34
        Me.Label_CTXCOmm.Text = "CTXCOmm"
        Me.Label_CTXCOmm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_CTXENABLED
        '
        Me.Label_CTXENABLED.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXENABLED.Location = New System.Drawing.Point(150, 32)
        Me.Label_CTXENABLED.MinimumSize = New System.Drawing.Size(100, 18)
        Me.Label_CTXENABLED.Name = "Label_CTXENABLED"
        Me.Label_CTXENABLED.Size = New System.Drawing.Size(100, 18)
        Me.Label_CTXENABLED.TabIndex = 35
        Me.Label_CTXENABLED.Text = "Enabled"
        Me.Label_CTXENABLED.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_CTXBrName
        '
        Me.Label_CTXBrName.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXBrName.Location = New System.Drawing.Point(150, 52)
        Me.Label_CTXBrName.MinimumSize = New System.Drawing.Size(280, 18)
        Me.Label_CTXBrName.Name = "Label_CTXBrName"
        Me.Label_CTXBrName.Size = New System.Drawing.Size(280, 18)
        Me.Label_CTXBrName.TabIndex = 36
        Me.Label_CTXBrName.Text = "CTXBrName"
        Me.Label_CTXBrName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_CTXDESC
        '
        Me.Label_CTXDESC.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXDESC.Location = New System.Drawing.Point(150, 192)
        Me.Label_CTXDESC.MinimumSize = New System.Drawing.Size(550, 18)
        Me.Label_CTXDESC.Name = "Label_CTXDESC"
        Me.Label_CTXDESC.Size = New System.Drawing.Size(550, 18)
        Me.Label_CTXDESC.TabIndex = 38
        Me.Label_CTXDESC.Text = "CTXDESC"
        Me.Label_CTXDESC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_CTXStartMenuFolder
        '
        Me.Label_CTXStartMenuFolder.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXStartMenuFolder.Location = New System.Drawing.Point(150, 92)
        Me.Label_CTXStartMenuFolder.MinimumSize = New System.Drawing.Size(550, 18)
        Me.Label_CTXStartMenuFolder.Name = "Label_CTXStartMenuFolder"
        Me.Label_CTXStartMenuFolder.Size = New System.Drawing.Size(550, 18)
        Me.Label_CTXStartMenuFolder.TabIndex = 40
        Me.Label_CTXStartMenuFolder.Text = "StartMenuFolder"
        Me.Label_CTXStartMenuFolder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_CTXAddToClientDesktop
        '
        Me.Label_CTXAddToClientDesktop.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXAddToClientDesktop.Location = New System.Drawing.Point(597, 52)
        Me.Label_CTXAddToClientDesktop.MinimumSize = New System.Drawing.Size(106, 18)
        Me.Label_CTXAddToClientDesktop.Name = "Label_CTXAddToClientDesktop"
        Me.Label_CTXAddToClientDesktop.Size = New System.Drawing.Size(106, 18)
        Me.Label_CTXAddToClientDesktop.TabIndex = 39
        Me.Label_CTXAddToClientDesktop.Text = "AddToClientDesktop"
        Me.Label_CTXAddToClientDesktop.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.LightBlue
        Me.Label25.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(5, 112)
        Me.Label25.MinimumSize = New System.Drawing.Size(139, 19)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(139, 19)
        Me.Label25.TabIndex = 29
        Me.Label25.Text = "Client Folder:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.LightBlue
        Me.Label23.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(452, 32)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(139, 19)
        Me.Label23.TabIndex = 27
        Me.Label23.Text = "Add To StartMenu:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.White
        Me.Label21.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(5, 92)
        Me.Label21.MinimumSize = New System.Drawing.Size(139, 19)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(139, 19)
        Me.Label21.TabIndex = 25
        Me.Label21.Text = "StartMenu Folder:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.White
        Me.Label19.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(452, 52)
        Me.Label19.MinimumSize = New System.Drawing.Size(139, 19)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(139, 19)
        Me.Label19.TabIndex = 23
        Me.Label19.Text = "Add To Desktop:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.LightBlue
        Me.Label29.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(5, 192)
        Me.Label29.MinimumSize = New System.Drawing.Size(139, 19)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(139, 19)
        Me.Label29.TabIndex = 17
        Me.Label29.Text = "Description:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.LightBlue
        Me.Label34.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(5, 152)
        Me.Label34.MinimumSize = New System.Drawing.Size(139, 19)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(139, 19)
        Me.Label34.TabIndex = 7
        Me.Label34.Text = "Command Line :"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.White
        Me.Label35.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(5, 172)
        Me.Label35.MinimumSize = New System.Drawing.Size(139, 19)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(139, 19)
        Me.Label35.TabIndex = 6
        Me.Label35.Text = "Working Directory:"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.LightBlue
        Me.Label51.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(5, 32)
        Me.Label51.MinimumSize = New System.Drawing.Size(139, 19)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(139, 19)
        Me.Label51.TabIndex = 5
        Me.Label51.Text = "Enabled:"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.LightBlue
        Me.Label49.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(5, 72)
        Me.Label49.MinimumSize = New System.Drawing.Size(139, 19)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(139, 19)
        Me.Label49.TabIndex = 4
        Me.Label49.Text = "Application ID:"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.White
        Me.Label50.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(5, 52)
        Me.Label50.MinimumSize = New System.Drawing.Size(139, 19)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(139, 19)
        Me.Label50.TabIndex = 3
        Me.Label50.Text = "Browser Name:"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.White
        Me.Label48.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(5, 132)
        Me.Label48.MinimumSize = New System.Drawing.Size(139, 19)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(139, 19)
        Me.Label48.TabIndex = 2
        Me.Label48.Text = "Application Type:"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_CTXPROPS
        '
        Me.Label_CTXPROPS.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label_CTXPROPS.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXPROPS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_CTXPROPS.Location = New System.Drawing.Point(5, 3)
        Me.Label_CTXPROPS.MinimumSize = New System.Drawing.Size(702, 23)
        Me.Label_CTXPROPS.Name = "Label_CTXPROPS"
        Me.Label_CTXPROPS.Size = New System.Drawing.Size(702, 23)
        Me.Label_CTXPROPS.TabIndex = 1
        Me.Label_CTXPROPS.Text = "Properties"
        Me.Label_CTXPROPS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_CTXAPPID
        '
        Me.Label_CTXAPPID.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXAPPID.Location = New System.Drawing.Point(150, 72)
        Me.Label_CTXAPPID.MinimumSize = New System.Drawing.Size(280, 18)
        Me.Label_CTXAPPID.Name = "Label_CTXAPPID"
        Me.Label_CTXAPPID.Size = New System.Drawing.Size(280, 18)
        Me.Label_CTXAPPID.TabIndex = 37
        Me.Label_CTXAPPID.Text = "CTXAPPID"
        Me.Label_CTXAPPID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_CTXClientFolder
        '
        Me.Label_CTXClientFolder.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXClientFolder.Location = New System.Drawing.Point(150, 112)
        Me.Label_CTXClientFolder.MinimumSize = New System.Drawing.Size(550, 18)
        Me.Label_CTXClientFolder.Name = "Label_CTXClientFolder"
        Me.Label_CTXClientFolder.Size = New System.Drawing.Size(550, 18)
        Me.Label_CTXClientFolder.TabIndex = 42
        Me.Label_CTXClientFolder.Text = "ClientFolder"
        Me.Label_CTXClientFolder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_CitrixInfo
        '
        Me.Panel_CitrixInfo.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel_CitrixInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_CitrixInfo.Controls.Add(Me.Label30)
        Me.Panel_CitrixInfo.Controls.Add(Me.Panel_CTXReports)
        Me.Panel_CitrixInfo.Controls.Add(Me.Button_About)
        Me.Panel_CitrixInfo.Controls.Add(Me.Label_CTXTotalZones)
        Me.Panel_CitrixInfo.Controls.Add(Me.Label28)
        Me.Panel_CitrixInfo.Controls.Add(Me.Label_CTXFarm)
        Me.Panel_CitrixInfo.Controls.Add(Me.Label_CTXTotalWG)
        Me.Panel_CitrixInfo.Controls.Add(Me.Label_CTXTotalServers)
        Me.Panel_CitrixInfo.Controls.Add(Me.Label_CTXTotalApps)
        Me.Panel_CitrixInfo.Controls.Add(Me.Label22)
        Me.Panel_CitrixInfo.Controls.Add(Me.Label24)
        Me.Panel_CitrixInfo.Controls.Add(Me.Label26)
        Me.Panel_CitrixInfo.Location = New System.Drawing.Point(286, 3)
        Me.Panel_CitrixInfo.MinimumSize = New System.Drawing.Size(714, 322)
        Me.Panel_CitrixInfo.Name = "Panel_CitrixInfo"
        Me.Panel_CitrixInfo.Size = New System.Drawing.Size(714, 322)
        Me.Panel_CitrixInfo.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.Panel_CitrixInfo, "XenApp Farm")
        Me.Panel_CitrixInfo.Visible = False
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label30.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(5, 122)
        Me.Label30.MinimumSize = New System.Drawing.Size(702, 23)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(702, 23)
        Me.Label30.TabIndex = 38
        Me.Label30.Text = "Reports"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_CTXReports
        '
        Me.Panel_CTXReports.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_CTXReports.Controls.Add(Me.RadioButton_CTXRep2)
        Me.Panel_CTXReports.Controls.Add(Me.RadioButton_CTXRep1)
        Me.Panel_CTXReports.Controls.Add(Me.Button_CTXReport)
        Me.Panel_CTXReports.Location = New System.Drawing.Point(5, 151)
        Me.Panel_CTXReports.MaximumSize = New System.Drawing.Size(270, 53)
        Me.Panel_CTXReports.MinimumSize = New System.Drawing.Size(270, 53)
        Me.Panel_CTXReports.Name = "Panel_CTXReports"
        Me.Panel_CTXReports.Size = New System.Drawing.Size(270, 53)
        Me.Panel_CTXReports.TabIndex = 37
        '
        'RadioButton_CTXRep2
        '
        Me.RadioButton_CTXRep2.AutoSize = True
        Me.RadioButton_CTXRep2.Location = New System.Drawing.Point(5, 25)
        Me.RadioButton_CTXRep2.Name = "RadioButton_CTXRep2"
        Me.RadioButton_CTXRep2.Size = New System.Drawing.Size(176, 17)
        Me.RadioButton_CTXRep2.TabIndex = 1
        Me.RadioButton_CTXRep2.TabStop = True
        Me.RadioButton_CTXRep2.Text = "Citrix Hosted App-V Applications"
        Me.RadioButton_CTXRep2.UseVisualStyleBackColor = True
        '
        'RadioButton_CTXRep1
        '
        Me.RadioButton_CTXRep1.AutoSize = True
        Me.RadioButton_CTXRep1.Location = New System.Drawing.Point(5, 5)
        Me.RadioButton_CTXRep1.Name = "RadioButton_CTXRep1"
        Me.RadioButton_CTXRep1.Size = New System.Drawing.Size(158, 17)
        Me.RadioButton_CTXRep1.TabIndex = 0
        Me.RadioButton_CTXRep1.TabStop = True
        Me.RadioButton_CTXRep1.Text = "All Citrix Hosted Applications"
        Me.RadioButton_CTXRep1.UseVisualStyleBackColor = True
        '
        'Button_CTXReport
        '
        Me.Button_CTXReport.BackColor = System.Drawing.SystemColors.Control
        Me.Button_CTXReport.Location = New System.Drawing.Point(201, 25)
        Me.Button_CTXReport.MinimumSize = New System.Drawing.Size(64, 23)
        Me.Button_CTXReport.Name = "Button_CTXReport"
        Me.Button_CTXReport.Size = New System.Drawing.Size(64, 23)
        Me.Button_CTXReport.TabIndex = 36
        Me.Button_CTXReport.TabStop = False
        Me.Button_CTXReport.Text = "Report"
        Me.Button_CTXReport.UseVisualStyleBackColor = False
        '
        'Button_About
        '
        Me.Button_About.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Button_About.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_About.Image = CType(resources.GetObject("Button_About.Image"), System.Drawing.Image)
        Me.Button_About.Location = New System.Drawing.Point(5, 285)
        Me.Button_About.MinimumSize = New System.Drawing.Size(32, 32)
        Me.Button_About.Name = "Button_About"
        Me.Button_About.Size = New System.Drawing.Size(32, 32)
        Me.Button_About.TabIndex = 35
        Me.Button_About.TabStop = False
        Me.Button_About.UseVisualStyleBackColor = False
        '
        'Label_CTXTotalZones
        '
        Me.Label_CTXTotalZones.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXTotalZones.Location = New System.Drawing.Point(160, 92)
        Me.Label_CTXTotalZones.MinimumSize = New System.Drawing.Size(290, 18)
        Me.Label_CTXTotalZones.Name = "Label_CTXTotalZones"
        Me.Label_CTXTotalZones.Size = New System.Drawing.Size(290, 18)
        Me.Label_CTXTotalZones.TabIndex = 22
        Me.Label_CTXTotalZones.Text = "Total Worker Zones"
        Me.Label_CTXTotalZones.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.White
        Me.Label28.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(5, 92)
        Me.Label28.MinimumSize = New System.Drawing.Size(149, 19)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(149, 19)
        Me.Label28.TabIndex = 21
        Me.Label28.Text = "Zones:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_CTXFarm
        '
        Me.Label_CTXFarm.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label_CTXFarm.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXFarm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_CTXFarm.Location = New System.Drawing.Point(5, 3)
        Me.Label_CTXFarm.MinimumSize = New System.Drawing.Size(702, 23)
        Me.Label_CTXFarm.Name = "Label_CTXFarm"
        Me.Label_CTXFarm.Size = New System.Drawing.Size(702, 23)
        Me.Label_CTXFarm.TabIndex = 19
        Me.Label_CTXFarm.Text = "Disconnected"
        Me.Label_CTXFarm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_CTXTotalWG
        '
        Me.Label_CTXTotalWG.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXTotalWG.Location = New System.Drawing.Point(160, 52)
        Me.Label_CTXTotalWG.MinimumSize = New System.Drawing.Size(290, 18)
        Me.Label_CTXTotalWG.Name = "Label_CTXTotalWG"
        Me.Label_CTXTotalWG.Size = New System.Drawing.Size(290, 18)
        Me.Label_CTXTotalWG.TabIndex = 18
        Me.Label_CTXTotalWG.Text = "Total Worker Groups"
        Me.Label_CTXTotalWG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_CTXTotalServers
        '
        Me.Label_CTXTotalServers.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXTotalServers.Location = New System.Drawing.Point(160, 72)
        Me.Label_CTXTotalServers.MinimumSize = New System.Drawing.Size(290, 18)
        Me.Label_CTXTotalServers.Name = "Label_CTXTotalServers"
        Me.Label_CTXTotalServers.Size = New System.Drawing.Size(290, 18)
        Me.Label_CTXTotalServers.TabIndex = 17
        Me.Label_CTXTotalServers.Text = "Total Servers"
        Me.Label_CTXTotalServers.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_CTXTotalApps
        '
        Me.Label_CTXTotalApps.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXTotalApps.Location = New System.Drawing.Point(160, 32)
        Me.Label_CTXTotalApps.MinimumSize = New System.Drawing.Size(290, 18)
        Me.Label_CTXTotalApps.Name = "Label_CTXTotalApps"
        Me.Label_CTXTotalApps.Size = New System.Drawing.Size(290, 18)
        Me.Label_CTXTotalApps.TabIndex = 16
        Me.Label_CTXTotalApps.Text = "Total Apps"
        Me.Label_CTXTotalApps.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.LightBlue
        Me.Label22.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(5, 72)
        Me.Label22.MinimumSize = New System.Drawing.Size(149, 19)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(149, 19)
        Me.Label22.TabIndex = 15
        Me.Label22.Text = "Servers:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.White
        Me.Label24.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(5, 52)
        Me.Label24.MinimumSize = New System.Drawing.Size(149, 19)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(149, 19)
        Me.Label24.TabIndex = 14
        Me.Label24.Text = "Worker Groups:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.LightBlue
        Me.Label26.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(5, 32)
        Me.Label26.MinimumSize = New System.Drawing.Size(149, 19)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(149, 19)
        Me.Label26.TabIndex = 13
        Me.Label26.Text = "Applications:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_CITRIXSRV
        '
        Me.Panel_CITRIXSRV.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel_CITRIXSRV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_CITRIXSRV.Controls.Add(Me.ListBoxCTXSRVWG)
        Me.Panel_CITRIXSRV.Controls.Add(Me.ListBox_SRVApps)
        Me.Panel_CITRIXSRV.Controls.Add(Me.Label_CTXSRVId)
        Me.Panel_CITRIXSRV.Controls.Add(Me.Label_CTXSRVInstDate)
        Me.Panel_CITRIXSRV.Controls.Add(Me.Label_CTXSRVEd)
        Me.Panel_CITRIXSRV.Controls.Add(Me.Label_CTXSRVVer)
        Me.Panel_CITRIXSRV.Controls.Add(Me.Label_CTXSRVLogons)
        Me.Panel_CITRIXSRV.Controls.Add(Me.Label_CTXSRVEP)
        Me.Panel_CITRIXSRV.Controls.Add(Me.Label_CTXSRVZone)
        Me.Panel_CITRIXSRV.Controls.Add(Me.Label_CTXSRVLicSrv)
        Me.Panel_CITRIXSRV.Controls.Add(Me.Label_108)
        Me.Panel_CITRIXSRV.Controls.Add(Me.Label_109)
        Me.Panel_CITRIXSRV.Controls.Add(Me.Label_107)
        Me.Panel_CITRIXSRV.Controls.Add(Me.Label_105)
        Me.Panel_CITRIXSRV.Controls.Add(Me.Label_106)
        Me.Panel_CITRIXSRV.Controls.Add(Me.Label_103)
        Me.Panel_CITRIXSRV.Controls.Add(Me.Label_101)
        Me.Panel_CITRIXSRV.Controls.Add(Me.Label_102)
        Me.Panel_CITRIXSRV.Controls.Add(Me.Label_100)
        Me.Panel_CITRIXSRV.Controls.Add(Me.Label_CTXSRVNAME)
        Me.Panel_CITRIXSRV.Controls.Add(Me.Label_CTXSRVSessCount)
        Me.Panel_CITRIXSRV.Location = New System.Drawing.Point(286, 3)
        Me.Panel_CITRIXSRV.MinimumSize = New System.Drawing.Size(714, 322)
        Me.Panel_CITRIXSRV.Name = "Panel_CITRIXSRV"
        Me.Panel_CITRIXSRV.Size = New System.Drawing.Size(714, 322)
        Me.Panel_CITRIXSRV.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.Panel_CITRIXSRV, "Server")
        Me.Panel_CITRIXSRV.Visible = False
        '
        'ListBoxCTXSRVWG
        '
        Me.ListBoxCTXSRVWG.AllowColumnReorder = True
        Me.ListBoxCTXSRVWG.BackColor = System.Drawing.SystemColors.Control
        Me.ListBoxCTXSRVWG.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6})
        Me.ListBoxCTXSRVWG.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBoxCTXSRVWG.LabelWrap = False
        Me.ListBoxCTXSRVWG.Location = New System.Drawing.Point(242, 224)
        Me.ListBoxCTXSRVWG.MinimumSize = New System.Drawing.Size(230, 92)
        Me.ListBoxCTXSRVWG.MultiSelect = False
        Me.ListBoxCTXSRVWG.Name = "ListBoxCTXSRVWG"
        Me.ListBoxCTXSRVWG.Size = New System.Drawing.Size(230, 92)
        Me.ListBoxCTXSRVWG.SmallImageList = Me.ImageList1
        Me.ListBoxCTXSRVWG.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListBoxCTXSRVWG.TabIndex = 51
        Me.ListBoxCTXSRVWG.TabStop = False
        Me.ListBoxCTXSRVWG.UseCompatibleStateImageBehavior = False
        Me.ListBoxCTXSRVWG.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Worker Groups"
        Me.ColumnHeader6.Width = 220
        '
        'ListBox_SRVApps
        '
        Me.ListBox_SRVApps.AllowColumnReorder = True
        Me.ListBox_SRVApps.BackColor = System.Drawing.SystemColors.Control
        Me.ListBox_SRVApps.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5})
        Me.ListBox_SRVApps.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox_SRVApps.LabelWrap = False
        Me.ListBox_SRVApps.Location = New System.Drawing.Point(5, 224)
        Me.ListBox_SRVApps.MinimumSize = New System.Drawing.Size(230, 92)
        Me.ListBox_SRVApps.MultiSelect = False
        Me.ListBox_SRVApps.Name = "ListBox_SRVApps"
        Me.ListBox_SRVApps.ShowItemToolTips = True
        Me.ListBox_SRVApps.Size = New System.Drawing.Size(230, 92)
        Me.ListBox_SRVApps.SmallImageList = Me.ImageList1
        Me.ListBox_SRVApps.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListBox_SRVApps.TabIndex = 50
        Me.ListBox_SRVApps.TabStop = False
        Me.ListBox_SRVApps.UseCompatibleStateImageBehavior = False
        Me.ListBox_SRVApps.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Assigned Applications"
        Me.ColumnHeader5.Width = 220
        '
        'Label_CTXSRVId
        '
        Me.Label_CTXSRVId.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXSRVId.Location = New System.Drawing.Point(160, 32)
        Me.Label_CTXSRVId.MinimumSize = New System.Drawing.Size(500, 18)
        Me.Label_CTXSRVId.Name = "Label_CTXSRVId"
        Me.Label_CTXSRVId.Size = New System.Drawing.Size(500, 18)
        Me.Label_CTXSRVId.TabIndex = 32
        Me.Label_CTXSRVId.Text = "Label_CTXSRVId"
        Me.Label_CTXSRVId.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_CTXSRVInstDate
        '
        Me.Label_CTXSRVInstDate.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXSRVInstDate.Location = New System.Drawing.Point(160, 152)
        Me.Label_CTXSRVInstDate.MinimumSize = New System.Drawing.Size(500, 18)
        Me.Label_CTXSRVInstDate.Name = "Label_CTXSRVInstDate"
        Me.Label_CTXSRVInstDate.Size = New System.Drawing.Size(500, 18)
        Me.Label_CTXSRVInstDate.TabIndex = 33
        Me.Label_CTXSRVInstDate.Text = "CTXSRVInstDate"
        Me.Label_CTXSRVInstDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_CTXSRVEd
        '
        Me.Label_CTXSRVEd.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXSRVEd.Location = New System.Drawing.Point(160, 132)
        Me.Label_CTXSRVEd.MinimumSize = New System.Drawing.Size(500, 18)
        Me.Label_CTXSRVEd.Name = "Label_CTXSRVEd"
        Me.Label_CTXSRVEd.Size = New System.Drawing.Size(500, 18)
        Me.Label_CTXSRVEd.TabIndex = 34
        Me.Label_CTXSRVEd.Text = "Label_CTXSRVEd"
        Me.Label_CTXSRVEd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_CTXSRVVer
        '
        Me.Label_CTXSRVVer.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXSRVVer.Location = New System.Drawing.Point(160, 112)
        Me.Label_CTXSRVVer.MinimumSize = New System.Drawing.Size(500, 18)
        Me.Label_CTXSRVVer.Name = "Label_CTXSRVVer"
        Me.Label_CTXSRVVer.Size = New System.Drawing.Size(500, 18)
        Me.Label_CTXSRVVer.TabIndex = 35
        Me.Label_CTXSRVVer.Text = "Label_CTXSRVVer"
        Me.Label_CTXSRVVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_CTXSRVLogons
        '
        Me.Label_CTXSRVLogons.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXSRVLogons.Location = New System.Drawing.Point(160, 192)
        Me.Label_CTXSRVLogons.MinimumSize = New System.Drawing.Size(500, 18)
        Me.Label_CTXSRVLogons.Name = "Label_CTXSRVLogons"
        Me.Label_CTXSRVLogons.Size = New System.Drawing.Size(500, 18)
        Me.Label_CTXSRVLogons.TabIndex = 42
        Me.Label_CTXSRVLogons.Text = "Label_CTXSRVLogons"
        Me.Label_CTXSRVLogons.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_CTXSRVEP
        '
        Me.Label_CTXSRVEP.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXSRVEP.Location = New System.Drawing.Point(160, 72)
        Me.Label_CTXSRVEP.MinimumSize = New System.Drawing.Size(500, 18)
        Me.Label_CTXSRVEP.Name = "Label_CTXSRVEP"
        Me.Label_CTXSRVEP.Size = New System.Drawing.Size(500, 18)
        Me.Label_CTXSRVEP.TabIndex = 36
        Me.Label_CTXSRVEP.Text = "Elec Pref"
        Me.Label_CTXSRVEP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_CTXSRVZone
        '
        Me.Label_CTXSRVZone.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXSRVZone.Location = New System.Drawing.Point(160, 52)
        Me.Label_CTXSRVZone.MinimumSize = New System.Drawing.Size(500, 18)
        Me.Label_CTXSRVZone.Name = "Label_CTXSRVZone"
        Me.Label_CTXSRVZone.Size = New System.Drawing.Size(500, 18)
        Me.Label_CTXSRVZone.TabIndex = 37
        Me.Label_CTXSRVZone.Text = "Label_CTXSRVZone"
        Me.Label_CTXSRVZone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_CTXSRVLicSrv
        '
        Me.Label_CTXSRVLicSrv.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXSRVLicSrv.Location = New System.Drawing.Point(160, 92)
        Me.Label_CTXSRVLicSrv.MinimumSize = New System.Drawing.Size(500, 18)
        Me.Label_CTXSRVLicSrv.Name = "Label_CTXSRVLicSrv"
        Me.Label_CTXSRVLicSrv.Size = New System.Drawing.Size(500, 18)
        Me.Label_CTXSRVLicSrv.TabIndex = 38
        Me.Label_CTXSRVLicSrv.Text = "N/A"
        Me.Label_CTXSRVLicSrv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_108
        '
        Me.Label_108.BackColor = System.Drawing.Color.LightBlue
        Me.Label_108.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_108.Location = New System.Drawing.Point(5, 192)
        Me.Label_108.MinimumSize = New System.Drawing.Size(149, 19)
        Me.Label_108.Name = "Label_108"
        Me.Label_108.Size = New System.Drawing.Size(149, 19)
        Me.Label_108.TabIndex = 29
        Me.Label_108.Text = "Logon Enabled:"
        Me.Label_108.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_109
        '
        Me.Label_109.BackColor = System.Drawing.Color.White
        Me.Label_109.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_109.Location = New System.Drawing.Point(5, 172)
        Me.Label_109.MinimumSize = New System.Drawing.Size(149, 19)
        Me.Label_109.Name = "Label_109"
        Me.Label_109.Size = New System.Drawing.Size(149, 19)
        Me.Label_109.TabIndex = 27
        Me.Label_109.Text = "SessionCount:"
        Me.Label_109.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_107
        '
        Me.Label_107.BackColor = System.Drawing.Color.White
        Me.Label_107.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_107.Location = New System.Drawing.Point(5, 92)
        Me.Label_107.MinimumSize = New System.Drawing.Size(149, 19)
        Me.Label_107.Name = "Label_107"
        Me.Label_107.Size = New System.Drawing.Size(149, 19)
        Me.Label_107.TabIndex = 17
        Me.Label_107.Text = "License Server:"
        Me.Label_107.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_105
        '
        Me.Label_105.BackColor = System.Drawing.Color.White
        Me.Label_105.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_105.Location = New System.Drawing.Point(5, 132)
        Me.Label_105.MinimumSize = New System.Drawing.Size(149, 19)
        Me.Label_105.Name = "Label_105"
        Me.Label_105.Size = New System.Drawing.Size(149, 19)
        Me.Label_105.TabIndex = 7
        Me.Label_105.Text = "Edition :"
        Me.Label_105.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_106
        '
        Me.Label_106.BackColor = System.Drawing.Color.LightBlue
        Me.Label_106.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_106.Location = New System.Drawing.Point(5, 152)
        Me.Label_106.MinimumSize = New System.Drawing.Size(149, 19)
        Me.Label_106.Name = "Label_106"
        Me.Label_106.Size = New System.Drawing.Size(149, 19)
        Me.Label_106.TabIndex = 6
        Me.Label_106.Text = "Install Date:"
        Me.Label_106.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_103
        '
        Me.Label_103.BackColor = System.Drawing.Color.LightBlue
        Me.Label_103.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_103.Location = New System.Drawing.Point(5, 112)
        Me.Label_103.MinimumSize = New System.Drawing.Size(149, 19)
        Me.Label_103.Name = "Label_103"
        Me.Label_103.Size = New System.Drawing.Size(149, 19)
        Me.Label_103.TabIndex = 5
        Me.Label_103.Text = "Version:"
        Me.Label_103.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_101
        '
        Me.Label_101.BackColor = System.Drawing.Color.White
        Me.Label_101.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_101.Location = New System.Drawing.Point(5, 52)
        Me.Label_101.MinimumSize = New System.Drawing.Size(149, 19)
        Me.Label_101.Name = "Label_101"
        Me.Label_101.Size = New System.Drawing.Size(149, 19)
        Me.Label_101.TabIndex = 4
        Me.Label_101.Text = "ZoneName:"
        Me.Label_101.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_102
        '
        Me.Label_102.BackColor = System.Drawing.Color.LightBlue
        Me.Label_102.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_102.Location = New System.Drawing.Point(5, 72)
        Me.Label_102.MinimumSize = New System.Drawing.Size(139, 19)
        Me.Label_102.Name = "Label_102"
        Me.Label_102.Size = New System.Drawing.Size(149, 19)
        Me.Label_102.TabIndex = 3
        Me.Label_102.Text = "Election Preference:"
        Me.Label_102.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_100
        '
        Me.Label_100.BackColor = System.Drawing.Color.LightBlue
        Me.Label_100.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_100.Location = New System.Drawing.Point(5, 32)
        Me.Label_100.MinimumSize = New System.Drawing.Size(149, 19)
        Me.Label_100.Name = "Label_100"
        Me.Label_100.Size = New System.Drawing.Size(149, 19)
        Me.Label_100.TabIndex = 2
        Me.Label_100.Text = "ServerID:"
        Me.Label_100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_CTXSRVNAME
        '
        Me.Label_CTXSRVNAME.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label_CTXSRVNAME.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXSRVNAME.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_CTXSRVNAME.Location = New System.Drawing.Point(5, 3)
        Me.Label_CTXSRVNAME.MinimumSize = New System.Drawing.Size(702, 23)
        Me.Label_CTXSRVNAME.Name = "Label_CTXSRVNAME"
        Me.Label_CTXSRVNAME.Size = New System.Drawing.Size(702, 23)
        Me.Label_CTXSRVNAME.TabIndex = 1
        Me.Label_CTXSRVNAME.Text = "Properties"
        Me.Label_CTXSRVNAME.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_CTXSRVSessCount
        '
        Me.Label_CTXSRVSessCount.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXSRVSessCount.Location = New System.Drawing.Point(160, 172)
        Me.Label_CTXSRVSessCount.MinimumSize = New System.Drawing.Size(500, 18)
        Me.Label_CTXSRVSessCount.Name = "Label_CTXSRVSessCount"
        Me.Label_CTXSRVSessCount.Size = New System.Drawing.Size(500, 18)
        Me.Label_CTXSRVSessCount.TabIndex = 41
        Me.Label_CTXSRVSessCount.Text = "0"
        Me.Label_CTXSRVSessCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelCTXWorkerGroup
        '
        Me.PanelCTXWorkerGroup.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PanelCTXWorkerGroup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelCTXWorkerGroup.Controls.Add(Me.Label18)
        Me.PanelCTXWorkerGroup.Controls.Add(Me.ListBox_CTXWGAPPS)
        Me.PanelCTXWorkerGroup.Controls.Add(Me.ListBox_CTXWGSERVERS)
        Me.PanelCTXWorkerGroup.Controls.Add(Me.ListBox_CTXWGGroups)
        Me.PanelCTXWorkerGroup.Controls.Add(Me.ListBox_CTXWGOU)
        Me.PanelCTXWorkerGroup.Controls.Add(Me.Label_CTXWGDESC)
        Me.PanelCTXWorkerGroup.Controls.Add(Me.Label_CTXWGID)
        Me.PanelCTXWorkerGroup.Controls.Add(Me.Label60)
        Me.PanelCTXWorkerGroup.Controls.Add(Me.Label61)
        Me.PanelCTXWorkerGroup.Controls.Add(Me.Label_CTXWGNAME)
        Me.PanelCTXWorkerGroup.Location = New System.Drawing.Point(286, 3)
        Me.PanelCTXWorkerGroup.MinimumSize = New System.Drawing.Size(714, 322)
        Me.PanelCTXWorkerGroup.Name = "PanelCTXWorkerGroup"
        Me.PanelCTXWorkerGroup.Size = New System.Drawing.Size(714, 322)
        Me.PanelCTXWorkerGroup.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.PanelCTXWorkerGroup, "Worker Group")
        Me.PanelCTXWorkerGroup.Visible = False
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(5, 77)
        Me.Label18.MinimumSize = New System.Drawing.Size(704, 19)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(704, 19)
        Me.Label18.TabIndex = 52
        Me.Label18.Text = "Worker Group Members:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ListBox_CTXWGAPPS
        '
        Me.ListBox_CTXWGAPPS.AllowColumnReorder = True
        Me.ListBox_CTXWGAPPS.BackColor = System.Drawing.SystemColors.Control
        Me.ListBox_CTXWGAPPS.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListBox_CTXWGAPPS.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox_CTXWGAPPS.Location = New System.Drawing.Point(5, 192)
        Me.ListBox_CTXWGAPPS.MinimumSize = New System.Drawing.Size(230, 123)
        Me.ListBox_CTXWGAPPS.MultiSelect = False
        Me.ListBox_CTXWGAPPS.Name = "ListBox_CTXWGAPPS"
        Me.ListBox_CTXWGAPPS.ShowItemToolTips = True
        Me.ListBox_CTXWGAPPS.Size = New System.Drawing.Size(230, 123)
        Me.ListBox_CTXWGAPPS.SmallImageList = Me.ImageList1
        Me.ListBox_CTXWGAPPS.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListBox_CTXWGAPPS.TabIndex = 51
        Me.ListBox_CTXWGAPPS.TabStop = False
        Me.ListBox_CTXWGAPPS.TileSize = New System.Drawing.Size(168, 30)
        Me.ListBox_CTXWGAPPS.UseCompatibleStateImageBehavior = False
        Me.ListBox_CTXWGAPPS.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Assigned Applications"
        Me.ColumnHeader1.Width = 220
        '
        'ListBox_CTXWGSERVERS
        '
        Me.ListBox_CTXWGSERVERS.AllowColumnReorder = True
        Me.ListBox_CTXWGSERVERS.BackColor = System.Drawing.SystemColors.Control
        Me.ListBox_CTXWGSERVERS.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3})
        Me.ListBox_CTXWGSERVERS.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox_CTXWGSERVERS.LabelWrap = False
        Me.ListBox_CTXWGSERVERS.Location = New System.Drawing.Point(242, 94)
        Me.ListBox_CTXWGSERVERS.MinimumSize = New System.Drawing.Size(230, 90)
        Me.ListBox_CTXWGSERVERS.MultiSelect = False
        Me.ListBox_CTXWGSERVERS.Name = "ListBox_CTXWGSERVERS"
        Me.ListBox_CTXWGSERVERS.Size = New System.Drawing.Size(230, 90)
        Me.ListBox_CTXWGSERVERS.SmallImageList = Me.ImageList1
        Me.ListBox_CTXWGSERVERS.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListBox_CTXWGSERVERS.TabIndex = 49
        Me.ListBox_CTXWGSERVERS.TabStop = False
        Me.ListBox_CTXWGSERVERS.UseCompatibleStateImageBehavior = False
        Me.ListBox_CTXWGSERVERS.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Servers"
        Me.ColumnHeader3.Width = 220
        '
        'ListBox_CTXWGGroups
        '
        Me.ListBox_CTXWGGroups.AllowColumnReorder = True
        Me.ListBox_CTXWGGroups.BackColor = System.Drawing.SystemColors.Control
        Me.ListBox_CTXWGGroups.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4})
        Me.ListBox_CTXWGGroups.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox_CTXWGGroups.LabelWrap = False
        Me.ListBox_CTXWGGroups.Location = New System.Drawing.Point(479, 94)
        Me.ListBox_CTXWGGroups.MinimumSize = New System.Drawing.Size(230, 90)
        Me.ListBox_CTXWGGroups.MultiSelect = False
        Me.ListBox_CTXWGGroups.Name = "ListBox_CTXWGGroups"
        Me.ListBox_CTXWGGroups.Size = New System.Drawing.Size(230, 90)
        Me.ListBox_CTXWGGroups.SmallImageList = Me.ImageList1
        Me.ListBox_CTXWGGroups.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListBox_CTXWGGroups.TabIndex = 48
        Me.ListBox_CTXWGGroups.TabStop = False
        Me.ListBox_CTXWGGroups.UseCompatibleStateImageBehavior = False
        Me.ListBox_CTXWGGroups.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Server Groups"
        Me.ColumnHeader4.Width = 220
        '
        'ListBox_CTXWGOU
        '
        Me.ListBox_CTXWGOU.AllowColumnReorder = True
        Me.ListBox_CTXWGOU.BackColor = System.Drawing.SystemColors.Control
        Me.ListBox_CTXWGOU.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.ListBox_CTXWGOU.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox_CTXWGOU.LabelWrap = False
        Me.ListBox_CTXWGOU.Location = New System.Drawing.Point(5, 94)
        Me.ListBox_CTXWGOU.MinimumSize = New System.Drawing.Size(230, 90)
        Me.ListBox_CTXWGOU.MultiSelect = False
        Me.ListBox_CTXWGOU.Name = "ListBox_CTXWGOU"
        Me.ListBox_CTXWGOU.Size = New System.Drawing.Size(230, 90)
        Me.ListBox_CTXWGOU.SmallImageList = Me.ImageList1
        Me.ListBox_CTXWGOU.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListBox_CTXWGOU.TabIndex = 47
        Me.ListBox_CTXWGOU.TabStop = False
        Me.ListBox_CTXWGOU.UseCompatibleStateImageBehavior = False
        Me.ListBox_CTXWGOU.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Organisational Units"
        Me.ColumnHeader2.Width = 220
        '
        'Label_CTXWGDESC
        '
        Me.Label_CTXWGDESC.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXWGDESC.Location = New System.Drawing.Point(160, 52)
        Me.Label_CTXWGDESC.MinimumSize = New System.Drawing.Size(540, 18)
        Me.Label_CTXWGDESC.Name = "Label_CTXWGDESC"
        Me.Label_CTXWGDESC.Size = New System.Drawing.Size(540, 18)
        Me.Label_CTXWGDESC.TabIndex = 36
        Me.Label_CTXWGDESC.Text = "Label_CTXWGDESC"
        Me.Label_CTXWGDESC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_CTXWGID
        '
        Me.Label_CTXWGID.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXWGID.Location = New System.Drawing.Point(160, 32)
        Me.Label_CTXWGID.MinimumSize = New System.Drawing.Size(540, 18)
        Me.Label_CTXWGID.Name = "Label_CTXWGID"
        Me.Label_CTXWGID.Size = New System.Drawing.Size(540, 18)
        Me.Label_CTXWGID.TabIndex = 37
        Me.Label_CTXWGID.Text = "Label_CTXWGID"
        Me.Label_CTXWGID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label60
        '
        Me.Label60.BackColor = System.Drawing.Color.White
        Me.Label60.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(5, 32)
        Me.Label60.MinimumSize = New System.Drawing.Size(149, 19)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(149, 19)
        Me.Label60.TabIndex = 4
        Me.Label60.Text = "Worker Group ID:"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.Color.LightBlue
        Me.Label61.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(5, 52)
        Me.Label61.MinimumSize = New System.Drawing.Size(149, 19)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(149, 19)
        Me.Label61.TabIndex = 3
        Me.Label61.Text = "Description:"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_CTXWGNAME
        '
        Me.Label_CTXWGNAME.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label_CTXWGNAME.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXWGNAME.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_CTXWGNAME.Location = New System.Drawing.Point(5, 3)
        Me.Label_CTXWGNAME.MinimumSize = New System.Drawing.Size(702, 23)
        Me.Label_CTXWGNAME.Name = "Label_CTXWGNAME"
        Me.Label_CTXWGNAME.Size = New System.Drawing.Size(702, 23)
        Me.Label_CTXWGNAME.TabIndex = 1
        Me.Label_CTXWGNAME.Text = "Properties"
        Me.Label_CTXWGNAME.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button_AppVReport
        '
        Me.Button_AppVReport.BackColor = System.Drawing.SystemColors.Control
        Me.Button_AppVReport.Location = New System.Drawing.Point(201, 25)
        Me.Button_AppVReport.MinimumSize = New System.Drawing.Size(64, 23)
        Me.Button_AppVReport.Name = "Button_AppVReport"
        Me.Button_AppVReport.Size = New System.Drawing.Size(64, 23)
        Me.Button_AppVReport.TabIndex = 36
        Me.Button_AppVReport.TabStop = False
        Me.Button_AppVReport.Text = "Report"
        Me.Button_AppVReport.UseVisualStyleBackColor = False
        '
        'ContextMenuStrip_XA6FARMApp
        '
        Me.ContextMenuStrip_XA6FARMApp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddServerWorkerGroupToolStripMenuItem, Me.RemoveServerWorkerGroupToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.FindAppVPackageToolStripMenuItem})
        Me.ContextMenuStrip_XA6FARMApp.Name = "ContextMenuStrip_XA6FARM"
        Me.ContextMenuStrip_XA6FARMApp.Size = New System.Drawing.Size(248, 92)
        '
        'AddServerWorkerGroupToolStripMenuItem
        '
        Me.AddServerWorkerGroupToolStripMenuItem.Image = CType(resources.GetObject("AddServerWorkerGroupToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AddServerWorkerGroupToolStripMenuItem.Name = "AddServerWorkerGroupToolStripMenuItem"
        Me.AddServerWorkerGroupToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.AddServerWorkerGroupToolStripMenuItem.Text = "Add Servers / Worker Groups"
        '
        'RemoveServerWorkerGroupToolStripMenuItem
        '
        Me.RemoveServerWorkerGroupToolStripMenuItem.Image = CType(resources.GetObject("RemoveServerWorkerGroupToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RemoveServerWorkerGroupToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RemoveServerWorkerGroupToolStripMenuItem.Name = "RemoveServerWorkerGroupToolStripMenuItem"
        Me.RemoveServerWorkerGroupToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.RemoveServerWorkerGroupToolStripMenuItem.Text = "Remove Servers / Worker Groups"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Image = CType(resources.GetObject("DeleteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'FindAppVPackageToolStripMenuItem
        '
        Me.FindAppVPackageToolStripMenuItem.Image = CType(resources.GetObject("FindAppVPackageToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FindAppVPackageToolStripMenuItem.Name = "FindAppVPackageToolStripMenuItem"
        Me.FindAppVPackageToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.FindAppVPackageToolStripMenuItem.Text = "Find App-V Package"
        Me.FindAppVPackageToolStripMenuItem.Visible = False
        '
        'ContextMenuStrip_XA6FARMRoot
        '
        Me.ContextMenuStrip_XA6FARMRoot.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.ContextMenuStrip_XA6FARMRoot.Name = "ContextMenuStrip_XA6FARM"
        Me.ContextMenuStrip_XA6FARMRoot.Size = New System.Drawing.Size(231, 26)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.ToolStripMenuItem1.Text = "Synchronise Assigned Groups"
        '
        'Panel_Appfolder
        '
        Me.Panel_Appfolder.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel_Appfolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Appfolder.Controls.Add(Me.ListView_Appfolder)
        Me.Panel_Appfolder.Controls.Add(Me.Label_CTXAppfolder)
        Me.Panel_Appfolder.Location = New System.Drawing.Point(286, 3)
        Me.Panel_Appfolder.MinimumSize = New System.Drawing.Size(714, 322)
        Me.Panel_Appfolder.Name = "Panel_Appfolder"
        Me.Panel_Appfolder.Size = New System.Drawing.Size(714, 322)
        Me.Panel_Appfolder.TabIndex = 9
        Me.Panel_Appfolder.Visible = False
        '
        'ListView_Appfolder
        '
        Me.ListView_Appfolder.BackColor = System.Drawing.SystemColors.Control
        Me.ListView_Appfolder.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11})
        Me.ListView_Appfolder.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView_Appfolder.LabelWrap = False
        Me.ListView_Appfolder.LargeImageList = Me.ImageList1
        Me.ListView_Appfolder.Location = New System.Drawing.Point(5, 32)
        Me.ListView_Appfolder.MinimumSize = New System.Drawing.Size(702, 284)
        Me.ListView_Appfolder.MultiSelect = False
        Me.ListView_Appfolder.Name = "ListView_Appfolder"
        Me.ListView_Appfolder.Size = New System.Drawing.Size(702, 284)
        Me.ListView_Appfolder.SmallImageList = Me.ImageList1
        Me.ListView_Appfolder.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView_Appfolder.TabIndex = 49
        Me.ListView_Appfolder.TabStop = False
        Me.ListView_Appfolder.UseCompatibleStateImageBehavior = False
        Me.ListView_Appfolder.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Application Name"
        Me.ColumnHeader11.Width = 698
        '
        'Label_CTXAppfolder
        '
        Me.Label_CTXAppfolder.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label_CTXAppfolder.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXAppfolder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_CTXAppfolder.Location = New System.Drawing.Point(5, 3)
        Me.Label_CTXAppfolder.MinimumSize = New System.Drawing.Size(702, 23)
        Me.Label_CTXAppfolder.Name = "Label_CTXAppfolder"
        Me.Label_CTXAppfolder.Size = New System.Drawing.Size(702, 23)
        Me.Label_CTXAppfolder.TabIndex = 19
        Me.Label_CTXAppfolder.Text = "Application Folder"
        Me.Label_CTXAppfolder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_SRVFolder
        '
        Me.Panel_SRVFolder.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel_SRVFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_SRVFolder.Controls.Add(Me.ListView_SRVFolder)
        Me.Panel_SRVFolder.Controls.Add(Me.Label_CTXSRVFolder)
        Me.Panel_SRVFolder.Location = New System.Drawing.Point(286, 3)
        Me.Panel_SRVFolder.MinimumSize = New System.Drawing.Size(714, 322)
        Me.Panel_SRVFolder.Name = "Panel_SRVFolder"
        Me.Panel_SRVFolder.Size = New System.Drawing.Size(714, 322)
        Me.Panel_SRVFolder.TabIndex = 10
        Me.Panel_SRVFolder.Visible = False
        '
        'ListView_SRVFolder
        '
        Me.ListView_SRVFolder.BackColor = System.Drawing.SystemColors.Control
        Me.ListView_SRVFolder.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader12})
        Me.ListView_SRVFolder.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView_SRVFolder.LabelWrap = False
        Me.ListView_SRVFolder.LargeImageList = Me.ImageList1
        Me.ListView_SRVFolder.Location = New System.Drawing.Point(5, 32)
        Me.ListView_SRVFolder.MinimumSize = New System.Drawing.Size(702, 284)
        Me.ListView_SRVFolder.MultiSelect = False
        Me.ListView_SRVFolder.Name = "ListView_SRVFolder"
        Me.ListView_SRVFolder.Size = New System.Drawing.Size(702, 284)
        Me.ListView_SRVFolder.SmallImageList = Me.ImageList1
        Me.ListView_SRVFolder.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView_SRVFolder.TabIndex = 49
        Me.ListView_SRVFolder.TabStop = False
        Me.ListView_SRVFolder.UseCompatibleStateImageBehavior = False
        Me.ListView_SRVFolder.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Server Name"
        Me.ColumnHeader12.Width = 698
        '
        'Label_CTXSRVFolder
        '
        Me.Label_CTXSRVFolder.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label_CTXSRVFolder.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXSRVFolder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_CTXSRVFolder.Location = New System.Drawing.Point(5, 3)
        Me.Label_CTXSRVFolder.MinimumSize = New System.Drawing.Size(702, 23)
        Me.Label_CTXSRVFolder.Name = "Label_CTXSRVFolder"
        Me.Label_CTXSRVFolder.Size = New System.Drawing.Size(702, 23)
        Me.Label_CTXSRVFolder.TabIndex = 19
        Me.Label_CTXSRVFolder.Text = "Server Folder"
        Me.Label_CTXSRVFolder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_WGFolder
        '
        Me.Panel_WGFolder.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel_WGFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_WGFolder.Controls.Add(Me.ListView_WGFolder)
        Me.Panel_WGFolder.Controls.Add(Me.Label_CTXWGFolder)
        Me.Panel_WGFolder.Location = New System.Drawing.Point(286, 3)
        Me.Panel_WGFolder.MinimumSize = New System.Drawing.Size(714, 322)
        Me.Panel_WGFolder.Name = "Panel_WGFolder"
        Me.Panel_WGFolder.Size = New System.Drawing.Size(714, 322)
        Me.Panel_WGFolder.TabIndex = 11
        Me.Panel_WGFolder.Visible = False
        '
        'ListView_WGFolder
        '
        Me.ListView_WGFolder.BackColor = System.Drawing.SystemColors.Control
        Me.ListView_WGFolder.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13})
        Me.ListView_WGFolder.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView_WGFolder.LabelWrap = False
        Me.ListView_WGFolder.LargeImageList = Me.ImageList1
        Me.ListView_WGFolder.Location = New System.Drawing.Point(5, 32)
        Me.ListView_WGFolder.MinimumSize = New System.Drawing.Size(702, 284)
        Me.ListView_WGFolder.MultiSelect = False
        Me.ListView_WGFolder.Name = "ListView_WGFolder"
        Me.ListView_WGFolder.Size = New System.Drawing.Size(702, 284)
        Me.ListView_WGFolder.SmallImageList = Me.ImageList1
        Me.ListView_WGFolder.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView_WGFolder.TabIndex = 49
        Me.ListView_WGFolder.TabStop = False
        Me.ListView_WGFolder.UseCompatibleStateImageBehavior = False
        Me.ListView_WGFolder.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Worker Group Name"
        Me.ColumnHeader13.Width = 698
        '
        'Label_CTXWGFolder
        '
        Me.Label_CTXWGFolder.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label_CTXWGFolder.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CTXWGFolder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_CTXWGFolder.Location = New System.Drawing.Point(5, 3)
        Me.Label_CTXWGFolder.MinimumSize = New System.Drawing.Size(702, 23)
        Me.Label_CTXWGFolder.Name = "Label_CTXWGFolder"
        Me.Label_CTXWGFolder.Size = New System.Drawing.Size(702, 23)
        Me.Label_CTXWGFolder.TabIndex = 19
        Me.Label_CTXWGFolder.Text = "Worker Group Folder"
        Me.Label_CTXWGFolder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ContextMenu_MainWindow
        '
        Me.ContextMenu_MainWindow.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PropertiesToolStripMenuItem})
        Me.ContextMenu_MainWindow.Name = "ContextMenu_MainWindow"
        Me.ContextMenu_MainWindow.Size = New System.Drawing.Size(128, 26)
        '
        'PropertiesToolStripMenuItem
        '
        Me.PropertiesToolStripMenuItem.Image = CType(resources.GetObject("PropertiesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PropertiesToolStripMenuItem.Name = "PropertiesToolStripMenuItem"
        Me.PropertiesToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.PropertiesToolStripMenuItem.Text = "Properties"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.LightBlue
        Me.Label32.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(5, 32)
        Me.Label32.MinimumSize = New System.Drawing.Size(149, 19)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(149, 19)
        Me.Label32.TabIndex = 13
        Me.Label32.Text = "App-V Packages"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.White
        Me.Label31.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(5, 52)
        Me.Label31.MinimumSize = New System.Drawing.Size(149, 19)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(149, 19)
        Me.Label31.TabIndex = 14
        Me.Label31.Text = "App-V Applications:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_AppVTotalPacks
        '
        Me.Label_AppVTotalPacks.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_AppVTotalPacks.Location = New System.Drawing.Point(160, 32)
        Me.Label_AppVTotalPacks.MinimumSize = New System.Drawing.Size(290, 18)
        Me.Label_AppVTotalPacks.Name = "Label_AppVTotalPacks"
        Me.Label_AppVTotalPacks.Size = New System.Drawing.Size(290, 18)
        Me.Label_AppVTotalPacks.TabIndex = 16
        Me.Label_AppVTotalPacks.Text = "Total Apps"
        Me.Label_AppVTotalPacks.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_AppVTotalApps
        '
        Me.Label_AppVTotalApps.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_AppVTotalApps.Location = New System.Drawing.Point(160, 52)
        Me.Label_AppVTotalApps.MinimumSize = New System.Drawing.Size(290, 18)
        Me.Label_AppVTotalApps.Name = "Label_AppVTotalApps"
        Me.Label_AppVTotalApps.Size = New System.Drawing.Size(290, 18)
        Me.Label_AppVTotalApps.TabIndex = 18
        Me.Label_AppVTotalApps.Text = "Total Worker Groups"
        Me.Label_AppVTotalApps.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_appvsrvr
        '
        Me.Label_appvsrvr.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label_appvsrvr.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_appvsrvr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_appvsrvr.Location = New System.Drawing.Point(5, 3)
        Me.Label_appvsrvr.MinimumSize = New System.Drawing.Size(702, 23)
        Me.Label_appvsrvr.Name = "Label_appvsrvr"
        Me.Label_appvsrvr.Size = New System.Drawing.Size(702, 23)
        Me.Label_appvsrvr.TabIndex = 19
        Me.Label_appvsrvr.Text = "Disconnected"
        '
        'Panel_AppVInfo
        '
        Me.Panel_AppVInfo.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel_AppVInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_AppVInfo.Controls.Add(Me.Label33)
        Me.Panel_AppVInfo.Controls.Add(Me.Panel_AppVReports)
        Me.Panel_AppVInfo.Controls.Add(Me.PictureBox1)
        Me.Panel_AppVInfo.Controls.Add(Me.Label_appvsrvr)
        Me.Panel_AppVInfo.Controls.Add(Me.Label_AppVTotalApps)
        Me.Panel_AppVInfo.Controls.Add(Me.Label_AppVTotalPacks)
        Me.Panel_AppVInfo.Controls.Add(Me.Label31)
        Me.Panel_AppVInfo.Controls.Add(Me.Label32)
        Me.Panel_AppVInfo.Location = New System.Drawing.Point(286, 328)
        Me.Panel_AppVInfo.MinimumSize = New System.Drawing.Size(714, 355)
        Me.Panel_AppVInfo.Name = "Panel_AppVInfo"
        Me.Panel_AppVInfo.Size = New System.Drawing.Size(714, 355)
        Me.Panel_AppVInfo.TabIndex = 6
        Me.Panel_AppVInfo.Visible = False
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label33.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(5, 82)
        Me.Label33.MinimumSize = New System.Drawing.Size(702, 23)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(702, 23)
        Me.Label33.TabIndex = 40
        Me.Label33.Text = "Reports"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_AppVReports
        '
        Me.Panel_AppVReports.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_AppVReports.Controls.Add(Me.RadioButton_AppVRep2)
        Me.Panel_AppVReports.Controls.Add(Me.RadioButton_AppVRep1)
        Me.Panel_AppVReports.Controls.Add(Me.Button_AppVReport)
        Me.Panel_AppVReports.Location = New System.Drawing.Point(5, 111)
        Me.Panel_AppVReports.MaximumSize = New System.Drawing.Size(270, 53)
        Me.Panel_AppVReports.MinimumSize = New System.Drawing.Size(270, 53)
        Me.Panel_AppVReports.Name = "Panel_AppVReports"
        Me.Panel_AppVReports.Size = New System.Drawing.Size(270, 53)
        Me.Panel_AppVReports.TabIndex = 39
        '
        'RadioButton_AppVRep2
        '
        Me.RadioButton_AppVRep2.AutoSize = True
        Me.RadioButton_AppVRep2.Location = New System.Drawing.Point(5, 25)
        Me.RadioButton_AppVRep2.Name = "RadioButton_AppVRep2"
        Me.RadioButton_AppVRep2.Size = New System.Drawing.Size(163, 17)
        Me.RadioButton_AppVRep2.TabIndex = 1
        Me.RadioButton_AppVRep2.TabStop = True
        Me.RadioButton_AppVRep2.Text = "Published App-V Applications"
        Me.RadioButton_AppVRep2.UseVisualStyleBackColor = True
        '
        'RadioButton_AppVRep1
        '
        Me.RadioButton_AppVRep1.AutoSize = True
        Me.RadioButton_AppVRep1.Location = New System.Drawing.Point(5, 5)
        Me.RadioButton_AppVRep1.Name = "RadioButton_AppVRep1"
        Me.RadioButton_AppVRep1.Size = New System.Drawing.Size(147, 17)
        Me.RadioButton_AppVRep1.TabIndex = 0
        Me.RadioButton_AppVRep1.TabStop = True
        Me.RadioButton_AppVRep1.Text = "App-V Package Inventory"
        Me.RadioButton_AppVRep1.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(5, 309)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(200, 41)
        Me.PictureBox1.TabIndex = 20
        Me.PictureBox1.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 687)
        Me.Controls.Add(Me.Panel_CITRIX)
        Me.Controls.Add(Me.Panel_APPV)
        Me.Controls.Add(Me.PanelCTXWorkerGroup)
        Me.Controls.Add(Me.Panel_CITRIXSRV)
        Me.Controls.Add(Me.Panel_CITRIXAPP)
        Me.Controls.Add(Me.Panel_WGFolder)
        Me.Controls.Add(Me.Panel_SRVFolder)
        Me.Controls.Add(Me.Panel_Appfolder)
        Me.Controls.Add(Me.Panel_CitrixInfo)
        Me.Controls.Add(Me.Panel_APPVPROPS)
        Me.Controls.Add(Me.Panel_AppVInfo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1020, 726)
        Me.Name = "Form1"
        Me.Text = "XenAppVSync"
        Me.Panel_CITRIX.ResumeLayout(False)
        Me.Panel_CITRIX.PerformLayout()
        Me.Panel_APPV.ResumeLayout(False)
        Me.Panel_APPV.PerformLayout()
        Me.Panel_APPVPROPS.ResumeLayout(False)
        Me.Panel_APPVPROPS.PerformLayout()
        Me.Panel_APPVTARGET.ResumeLayout(False)
        CType(Me.PictureBox_appicon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_CITRIXAPP.ResumeLayout(False)
        Me.Panel_CitrixInfo.ResumeLayout(False)
        Me.Panel_CTXReports.ResumeLayout(False)
        Me.Panel_CTXReports.PerformLayout()
        Me.Panel_CITRIXSRV.ResumeLayout(False)
        Me.PanelCTXWorkerGroup.ResumeLayout(False)
        Me.ContextMenuStrip_XA6FARMApp.ResumeLayout(False)
        Me.ContextMenuStrip_XA6FARMRoot.ResumeLayout(False)
        Me.Panel_Appfolder.ResumeLayout(False)
        Me.Panel_SRVFolder.ResumeLayout(False)
        Me.Panel_WGFolder.ResumeLayout(False)
        Me.ContextMenu_MainWindow.ResumeLayout(False)
        Me.Panel_AppVInfo.ResumeLayout(False)
        Me.Panel_AppVReports.ResumeLayout(False)
        Me.Panel_AppVReports.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
