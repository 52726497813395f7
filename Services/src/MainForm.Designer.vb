Partial Class MainForm
	Inherits System.Windows.Forms.Form

#Region "Dipendenze"
	Private toolBarTstrp As ToolStrip
	Private statusBarTstrp As StatusStrip
	Private section1ScndContainerSpltcntnr As SplitContainer

	Private startSelectSrvcBtn As Button
	Private refreshSrvcsLstsBtn As Button
	Private toolsSlcBtn As Button
	Private closeBtn As Button
	Private section2ScndContainerSpltcntnr As SplitContainer
	Private section2SlcVw As ListView
	Private closeSlcBtn As Button
	Private quitSelectSrvcTsddbtn As ToolStripSplitButton
	Private infoSelectSrvcTsmnui As ToolStripMenuItem
	Private quitSelectSrvcTsmnui As ToolStripMenuItem
	Private servicesSeparatorTstrpSeparator1 As ToolStripSeparator
	Private startSelectSrvcTsbtn As ToolStripButton
	Private stopSelectSrvcTsbtn As ToolStripButton
	Private pauseSelectSrvcTsbtn As ToolStripButton
	Private restartSelectSrvcTsbtn As ToolStripButton
	Private servicesSeparatorTstrpSeparator2 As ToolStripSeparator
	Private refreshSelectSrvcTsbtn As ToolStripButton
	Private findSelectSrvcTsbtn As ToolStripButton
	Private servicesSeparatorTstrpSeparator3 As ToolStripSeparator
	Private automaticTsbtn As ToolStripButton
	Private manualTsbtn As ToolStripButton
	Private disabledTsbtn As ToolStripButton
	Private openTsddbtn As ToolStripSplitButton
	Private servicesItemTsmnui As ToolStripMenuItem
	Private servicesSeparatorTstrpSeparator4 As ToolStripSeparator
	Private propetiesTsbtn As ToolStripButton
	Private servicesSeparatorTstrpSeparator5 As ToolStripSeparator
	Private deleteTsbtn As ToolStripButton
	Private serviceskeyitemTsmnui As ToolStripMenuItem
	Private slctBackgndWrkr As System.ComponentModel.BackgroundWorker
	Private selectTmr As System.Windows.Forms.Timer
	Private serviceNameSlcClmnhdr As ColumnHeader
	Private displayNameSlcClmnhdr As ColumnHeader
	Private statusSlcClmnhdr As ColumnHeader
	Private arguamentsSlcClmnhdr As ColumnHeader
	Private companySlcClmnhdr As ColumnHeader
	Private startupMdSlcClmnhdr As ColumnHeader
	Private lblLogeAsSlcClmnhdr As ColumnHeader
	Private fullPathSlcClmnhdr As ColumnHeader
	Private currlnctrlSlcClmnhdr As ColumnHeader
	Private desciptionSectorLbl As Label
	Private serviceSlcPctrbxl As PictureBox
	Private stsPnlTstrpts As ToolStripStatusLabel
	Private srvcsNumberTstrpts As ToolStripStatusLabel

	Private dfltImgLst As ImageList
	Private srvcCxtMnStrp As ContextMenuStrip
	Private srvcSstndQttmi As ToolStripMenuItem
	Private srvcSstndInfoTsmni As ToolStripMenuItem
	Private srvcSstndQuitQttmi As ToolStripMenuItem
	Private startSslcTttmi As ToolStripMenuItem
	Private menuItemSept As ToolStripSeparator
	Private stopSslcTttmi As ToolStripMenuItem
	Private pauseSslcTttmi As ToolStripMenuItem
	Private restartSslcTttmi As ToolStripMenuItem
	Private menuListItemSepet As ToolStripSeparator
	Private slcRfrshTami As ToolStripMenuItem
	Private slcFndtsmi As ToolStripMenuItem
	Private servicesSeparatorCxtMnStrpSeparator4 As ToolStripSeparator
	Private automaticSlcCntxtmnu As ToolStripMenuItem
	Private manualSlcCntxtmnu As ToolStripMenuItem
	Private disabledSlcCntxtmnu As ToolStripMenuItem
	Private openTsddbtn1 As ToolStripMenuItem
	Private servicesItemToolStripMenuItem2 As ToolStripMenuItem
	Private servicesKeySlcCntxtmnu As ToolStripMenuItem
	Private servicesSeparatorCxtMnStripSeparator5 As ToolStripSeparator
	Private propertiesSlcCntxtmnu As ToolStripMenuItem
	Private servicesSeparatorCxtMnStrpSeparator6 As ToolStripSeparator
	Private deleteSlcCntxtmnu As ToolStripMenuItem
	Private servicesSeparatorTstrpSeparator6 As ToolStripSeparator
	Private tooltipBtn As ToolStripButton


	Private ComponentiGrafici As System.ComponentModel.IContainer = Nothing
#End Region

	Protected Overrides Sub Dispose(ByVal IstruzioniDispose As Boolean)
		If IstruzioniDispose AndAlso Me.ComponentiGrafici IsNot Nothing Then
			Me.ComponentiGrafici.Dispose()
		End If
		MyBase.Dispose(IstruzioniDispose)
	End Sub

	Private Sub InitializeComponent()
		Me.ComponentiGrafici = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
		Me.toolBarTstrp = New ToolStrip()
		Me.quitSelectSrvcTsddbtn = New ToolStripSplitButton()
		Me.infoSelectSrvcTsmnui = New ToolStripMenuItem()
		Me.quitSelectSrvcTsmnui = New ToolStripMenuItem()
		Me.servicesSeparatorTstrpSeparator1 = New ToolStripSeparator()
		Me.startSelectSrvcTsbtn = New ToolStripButton()
		Me.stopSelectSrvcTsbtn = New ToolStripButton()
		Me.pauseSelectSrvcTsbtn = New ToolStripButton()
		Me.restartSelectSrvcTsbtn = New ToolStripButton()
		Me.servicesSeparatorTstrpSeparator2 = New ToolStripSeparator()
		Me.refreshSelectSrvcTsbtn = New ToolStripButton()
		Me.findSelectSrvcTsbtn = New ToolStripButton()
		Me.servicesSeparatorTstrpSeparator3 = New ToolStripSeparator()
		Me.automaticTsbtn = New ToolStripButton()
		Me.manualTsbtn = New ToolStripButton()
		Me.disabledTsbtn = New ToolStripButton()
		Me.openTsddbtn = New ToolStripSplitButton()
		Me.servicesItemTsmnui = New ToolStripMenuItem()
		Me.serviceskeyitemTsmnui = New ToolStripMenuItem()
		Me.servicesSeparatorTstrpSeparator4 = New ToolStripSeparator()
		Me.propetiesTsbtn = New ToolStripButton()
		Me.servicesSeparatorTstrpSeparator5 = New ToolStripSeparator()
		Me.deleteTsbtn = New ToolStripButton()
		Me.statusBarTstrp = New StatusStrip()
		Me.stsPnlTstrpts = New ToolStripStatusLabel()
		Me.srvcsNumberTstrpts = New ToolStripStatusLabel()
		Me.section1ScndContainerSpltcntnr = New SplitContainer()
		Me.startSelectSrvcBtn = New Button()
		Me.refreshSrvcsLstsBtn = New Button()
		Me.toolsSlcBtn = New Button()
		Me.closeBtn = New Button()
		Me.section2ScndContainerSpltcntnr = New SplitContainer()
		Me.section2SlcVw = New ListView()
		Me.serviceNameSlcClmnhdr = New ColumnHeader()
		Me.displayNameSlcClmnhdr = New ColumnHeader()
		Me.statusSlcClmnhdr = New ColumnHeader()
		Me.arguamentsSlcClmnhdr = New ColumnHeader()
		Me.companySlcClmnhdr = New ColumnHeader()
		Me.startupMdSlcClmnhdr = New ColumnHeader()
		Me.lblLogeAsSlcClmnhdr = New ColumnHeader()
		Me.fullPathSlcClmnhdr = New ColumnHeader()
		Me.currlnctrlSlcClmnhdr = New ColumnHeader()
		Me.srvcCxtMnStrp = New ContextMenuStrip(Me.ComponentiGrafici)
		Me.srvcSstndQttmi = New ToolStripMenuItem()
		Me.srvcSstndInfoTsmni = New ToolStripMenuItem()
		Me.srvcSstndQuitQttmi = New ToolStripMenuItem()
		Me.menuItemSept = New ToolStripSeparator()
		Me.startSslcTttmi = New ToolStripMenuItem()
		Me.stopSslcTttmi = New ToolStripMenuItem()
		Me.pauseSslcTttmi = New ToolStripMenuItem()
		Me.restartSslcTttmi = New ToolStripMenuItem()
		Me.menuListItemSepet = New ToolStripSeparator()
		Me.slcRfrshTami = New ToolStripMenuItem()
		Me.slcFndtsmi = New ToolStripMenuItem()
		Me.servicesSeparatorCxtMnStrpSeparator4 = New ToolStripSeparator()
		Me.automaticSlcCntxtmnu = New ToolStripMenuItem()
		Me.manualSlcCntxtmnu = New ToolStripMenuItem()
		Me.disabledSlcCntxtmnu = New ToolStripMenuItem()
		Me.openTsddbtn1 = New ToolStripMenuItem()
		Me.servicesItemToolStripMenuItem2 = New ToolStripMenuItem()
		Me.servicesKeySlcCntxtmnu = New ToolStripMenuItem()
		Me.servicesSeparatorCxtMnStripSeparator5 = New ToolStripSeparator()
		Me.propertiesSlcCntxtmnu = New ToolStripMenuItem()
		Me.servicesSeparatorCxtMnStrpSeparator6 = New ToolStripSeparator()
		Me.deleteSlcCntxtmnu = New ToolStripMenuItem()
		Me.closeSlcBtn = New Button()
		Me.desciptionSectorLbl = New Label()
		Me.serviceSlcPctrbxl = New PictureBox()
		Me.slctBackgndWrkr = New System.ComponentModel.BackgroundWorker()
		Me.selectTmr = New System.Windows.Forms.Timer(Me.ComponentiGrafici)
		Me.dfltImgLst = New ImageList(Me.ComponentiGrafici)
		Me.tooltipBtn = New ToolStripButton()
		Me.servicesSeparatorTstrpSeparator6 = New ToolStripSeparator()
		Me.toolBarTstrp.SuspendLayout()
		Me.statusBarTstrp.SuspendLayout()
		Me.section1ScndContainerSpltcntnr.Panel1.SuspendLayout()
		Me.section1ScndContainerSpltcntnr.Panel2.SuspendLayout()
		Me.section1ScndContainerSpltcntnr.SuspendLayout()
		Me.section2ScndContainerSpltcntnr.Panel1.SuspendLayout()
		Me.section2ScndContainerSpltcntnr.Panel2.SuspendLayout()
		Me.section2ScndContainerSpltcntnr.SuspendLayout()
		Me.srvcCxtMnStrp.SuspendLayout()
		CType(Me.serviceSlcPctrbxl, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		' 
		' toolBarTstrp
		' 
		Me.toolBarTstrp.Items.AddRange(New ToolStripItem() {Me.quitSelectSrvcTsddbtn, Me.servicesSeparatorTstrpSeparator1, Me.startSelectSrvcTsbtn, Me.stopSelectSrvcTsbtn, Me.pauseSelectSrvcTsbtn, Me.restartSelectSrvcTsbtn, Me.servicesSeparatorTstrpSeparator2, Me.refreshSelectSrvcTsbtn, Me.findSelectSrvcTsbtn, Me.servicesSeparatorTstrpSeparator3, Me.automaticTsbtn, Me.manualTsbtn, Me.disabledTsbtn, Me.openTsddbtn, Me.servicesSeparatorTstrpSeparator4, Me.propetiesTsbtn, Me.servicesSeparatorTstrpSeparator6, Me.tooltipBtn, Me.servicesSeparatorTstrpSeparator5,
			Me.deleteTsbtn})
		Me.toolBarTstrp.Location = New Point(0, 0)
		Me.toolBarTstrp.Name = "toolBarTstrp"
		Me.toolBarTstrp.Size = New Size(984, 25)
		Me.toolBarTstrp.TabIndex = 0
		Me.toolBarTstrp.Text = "toolBarTstrp"
		' 
		' quitSelectSrvcTsddbtn
		' 
		Me.quitSelectSrvcTsddbtn.DisplayStyle = ToolStripItemDisplayStyle.Text
		Me.quitSelectSrvcTsddbtn.DropDownItems.AddRange(New ToolStripItem() {Me.infoSelectSrvcTsmnui, Me.quitSelectSrvcTsmnui})
		Me.quitSelectSrvcTsddbtn.Image = CType(resources.GetObject("quitSelectSrvcTsddbtn.Image"), Image)
		Me.quitSelectSrvcTsddbtn.ImageTransparentColor = Color.Magenta
		Me.quitSelectSrvcTsddbtn.Name = "quitSelectSrvcTsddbtn"
		Me.quitSelectSrvcTsddbtn.Size = New Size(106, 22)
		Me.quitSelectSrvcTsddbtn.Text = "&Service"
		' 
		' infoSelectSrvcTsmnui
		' 
		Me.infoSelectSrvcTsmnui.Name = "infoSelectSrvcTsmnui"
		Me.infoSelectSrvcTsmnui.Size = New Size(126, 22)
		Me.infoSelectSrvcTsmnui.Text = "&Info"
		AddHandler Me.infoSelectSrvcTsmnui.Click, New EventHandler(AddressOf infoSelectSrvcTsmnui_Click)
		' 
		' quitSelectSrvcTsmnui
		' 
		Me.quitSelectSrvcTsmnui.Name = "quitSelectSrvcTsmnui"
		Me.quitSelectSrvcTsmnui.Size = New Size(126, 22)
		Me.quitSelectSrvcTsmnui.Text = "&Quit"
		AddHandler Me.quitSelectSrvcTsmnui.Click, New EventHandler(AddressOf quitSelectSrvcTsmnui_Click)
		' 
		' servicesSeparatorTstrpSeparator1
		' 
		Me.servicesSeparatorTstrpSeparator1.Name = "servicesSeparatorTstrpSeparator1"
		Me.servicesSeparatorTstrpSeparator1.Size = New Size(6, 25)
		' 
		' startSelectSrvcTsbtn
		' 
		Me.startSelectSrvcTsbtn.DisplayStyle = ToolStripItemDisplayStyle.Text
		Me.startSelectSrvcTsbtn.Image = CType(resources.GetObject("startSelectSrvcTsbtn.Image"), Image)
		Me.startSelectSrvcTsbtn.ImageTransparentColor = Color.Magenta
		Me.startSelectSrvcTsbtn.Name = "startSelectSrvcTsbtn"
		Me.startSelectSrvcTsbtn.Size = New Size(50, 22)
		Me.startSelectSrvcTsbtn.Text = "S&tart"
		AddHandler Me.startSelectSrvcTsbtn.Click, New EventHandler(AddressOf startSelectSrvcTsbtn_Click)
		' 
		' stopSelectSrvcTsbtn
		' 
		Me.stopSelectSrvcTsbtn.DisplayStyle = ToolStripItemDisplayStyle.Text
		Me.stopSelectSrvcTsbtn.Image = CType(resources.GetObject("stopSelectSrvcTsbtn.Image"), Image)
		Me.stopSelectSrvcTsbtn.ImageTransparentColor = Color.Magenta
		Me.stopSelectSrvcTsbtn.Name = "stopSelectSrvcTsbtn"
		Me.stopSelectSrvcTsbtn.Size = New Size(77, 22)
		Me.stopSelectSrvcTsbtn.Text = "S&top"
		AddHandler Me.stopSelectSrvcTsbtn.Click, New EventHandler(AddressOf stpSelectSrvcTsbtn_Click)
		' 
		' pauseSelectSrvcTsbtn
		' 
		Me.pauseSelectSrvcTsbtn.DisplayStyle = ToolStripItemDisplayStyle.Text
		Me.pauseSelectSrvcTsbtn.Image = CType(resources.GetObject("pauseSelectSrvcTsbtn.Image"), Image)
		Me.pauseSelectSrvcTsbtn.ImageTransparentColor = Color.Magenta
		Me.pauseSelectSrvcTsbtn.Name = "pauseSelectSrvcTsbtn"
		Me.pauseSelectSrvcTsbtn.Size = New Size(59, 22)
		Me.pauseSelectSrvcTsbtn.Text = "&Pause"
		AddHandler Me.pauseSelectSrvcTsbtn.Click, New EventHandler(AddressOf psSelectSrvcTsbtn_Click)
		' 
		' restartSelectSrvcTsbtn
		' 
		Me.restartSelectSrvcTsbtn.DisplayStyle = ToolStripItemDisplayStyle.Text
		Me.restartSelectSrvcTsbtn.Image = CType(resources.GetObject("restartSelectSrvcTsbtn.Image"), Image)
		Me.restartSelectSrvcTsbtn.ImageTransparentColor = Color.Magenta
		Me.restartSelectSrvcTsbtn.Name = "restartSelectSrvcTsbtn"
		Me.restartSelectSrvcTsbtn.Size = New Size(87, 22)
		Me.restartSelectSrvcTsbtn.Text = "R&estart"
		AddHandler Me.restartSelectSrvcTsbtn.Click, New EventHandler(AddressOf rsSelectSrvcTsbtn_Click)
		' 
		' servicesSeparatorTstrpSeparator2
		' 
		Me.servicesSeparatorTstrpSeparator2.Name = "servicesSeparatorTstrpSeparator2"
		Me.servicesSeparatorTstrpSeparator2.Size = New Size(6, 25)
		' 
		' refreshSelectSrvcTsbtn
		' 
		Me.refreshSelectSrvcTsbtn.DisplayStyle = ToolStripItemDisplayStyle.Text
		Me.refreshSelectSrvcTsbtn.Image = CType(resources.GetObject("refreshSelectSrvcTsbtn.Image"), Image)
		Me.refreshSelectSrvcTsbtn.ImageTransparentColor = Color.Magenta
		Me.refreshSelectSrvcTsbtn.Name = "refreshSelectSrvcTsbtn"
		Me.refreshSelectSrvcTsbtn.Size = New Size(75, 22)
		Me.refreshSelectSrvcTsbtn.Text = "R&efresh"
		AddHandler Me.refreshSelectSrvcTsbtn.Click, New EventHandler(AddressOf refreshSelectSrvcTsbtn_Click)
		' 
		' findSelectSrvcTsbtn
		' 
		Me.findSelectSrvcTsbtn.DisplayStyle = ToolStripItemDisplayStyle.Text
		Me.findSelectSrvcTsbtn.Image = CType(resources.GetObject("findSelectSrvcTsbtn.Image"), Image)
		Me.findSelectSrvcTsbtn.ImageTransparentColor = Color.Magenta
		Me.findSelectSrvcTsbtn.Name = "findSelectSrvcTsbtn"
		Me.findSelectSrvcTsbtn.Size = New Size(75, 22)
		Me.findSelectSrvcTsbtn.Text = "&Find..."
		AddHandler Me.findSelectSrvcTsbtn.Click, New EventHandler(AddressOf findSelectSrvcTsbtn_Click)
		' 
		' servicesSeparatorTstrpSeparator3
		' 
		Me.servicesSeparatorTstrpSeparator3.Name = "servicesSeparatorTstrpSeparator3"
		Me.servicesSeparatorTstrpSeparator3.Size = New Size(6, 25)
		' 
		' automaticTsbtn
		' 
		Me.automaticTsbtn.DisplayStyle = ToolStripItemDisplayStyle.Text
		Me.automaticTsbtn.Image = CType(resources.GetObject("automaticTsbtn.Image"), Image)
		Me.automaticTsbtn.ImageTransparentColor = Color.Magenta
		Me.automaticTsbtn.Name = "automaticTsbtn"
		Me.automaticTsbtn.Size = New Size(37, 22)
		Me.automaticTsbtn.Text = "&Auto"
		AddHandler Me.automaticTsbtn.Click, New EventHandler(AddressOf automaticTsbtn_Click)
		' 
		' manualTsbtn
		' 
		Me.manualTsbtn.DisplayStyle = ToolStripItemDisplayStyle.Text
		Me.manualTsbtn.Image = CType(resources.GetObject("manualTsbtn.Image"), Image)
		Me.manualTsbtn.ImageTransparentColor = Color.Magenta
		Me.manualTsbtn.Name = "manualTsbtn"
		Me.manualTsbtn.Size = New Size(51, 22)
		Me.manualTsbtn.Text = "Manua&l"
		AddHandler Me.manualTsbtn.Click, New EventHandler(AddressOf manualTsbtn_Click)
		' 
		' disabledTsbtn
		' 
		Me.disabledTsbtn.DisplayStyle = ToolStripItemDisplayStyle.Text
		Me.disabledTsbtn.Image = CType(resources.GetObject("disabledTsbtn.Image"), Image)
		Me.disabledTsbtn.ImageTransparentColor = Color.Magenta
		Me.disabledTsbtn.Name = "disabledTsbtn"
		Me.disabledTsbtn.Size = New Size(49, 22)
		Me.disabledTsbtn.Text = "&Disable"
		AddHandler Me.disabledTsbtn.Click, New EventHandler(AddressOf disabledTsbtn_Click)
		' 
		' openTsddbtn
		' 
		Me.openTsddbtn.DisplayStyle = ToolStripItemDisplayStyle.Text
		Me.openTsddbtn.DropDownItems.AddRange(New ToolStripItem() {Me.servicesItemTsmnui, Me.serviceskeyitemTsmnui})
		Me.openTsddbtn.Image = CType(resources.GetObject("openTsddbtn.Image"), Image)
		Me.openTsddbtn.ImageTransparentColor = Color.Magenta
		Me.openTsddbtn.Name = "openTsddbtn"
		Me.openTsddbtn.Size = New Size(137, 22)
		Me.openTsddbtn.Text = "Open &regedit to"
		' 
		' servicesItemTsmnui
		' 
		Me.servicesItemTsmnui.Name = "servicesItemTsmnui"
		Me.servicesItemTsmnui.Size = New Size(200, 22)
		Me.servicesItemTsmnui.Text = "&Services"
		AddHandler Me.servicesItemTsmnui.Click, New EventHandler(AddressOf servicesItemTsmnui_Click)
		' 
		' serviceskeyitemTsmnui
		' 
		Me.serviceskeyitemTsmnui.Name = "serviceskeyitemTsmnui"
		Me.serviceskeyitemTsmnui.Size = New Size(200, 22)
		Me.serviceskeyitemTsmnui.Text = "Services &Key"
		AddHandler Me.serviceskeyitemTsmnui.Click, New EventHandler(AddressOf servicesKeyItemTsmnui_Click)
		' 
		' servicesSeparatorTstrpSeparator4
		' 
		Me.servicesSeparatorTstrpSeparator4.Name = "servicesSeparatorTstrpSeparator4"
		Me.servicesSeparatorTstrpSeparator4.Size = New Size(6, 25)
		' 
		' propetiesTsbtn
		' 
		Me.propetiesTsbtn.DisplayStyle = ToolStripItemDisplayStyle.Text
		Me.propetiesTsbtn.Image = CType(resources.GetObject("propetiesTsbtn.Image"), Image)
		Me.propetiesTsbtn.ImageTransparentColor = Color.Magenta
		Me.propetiesTsbtn.Name = "propetiesTsbtn"
		Me.propetiesTsbtn.Size = New Size(44, 22)
		Me.propetiesTsbtn.Text = "Pr&op."
		AddHandler Me.propetiesTsbtn.Click, New EventHandler(AddressOf propertiesTsbtn_Click)
		' 
		' servicesSeparatorTstrpSeparator5
		' 
		Me.servicesSeparatorTstrpSeparator5.Name = "servicesSeparatorTstrpSeparator5"
		Me.servicesSeparatorTstrpSeparator5.Size = New Size(6, 25)
		' 
		' deleteTsbtn
		' 
		Me.deleteTsbtn.DisplayStyle = ToolStripItemDisplayStyle.Text
		Me.deleteTsbtn.Image = CType(resources.GetObject("deleteTsbtn.Image"), Image)
		Me.deleteTsbtn.ImageTransparentColor = Color.Magenta
		Me.deleteTsbtn.Name = "deleteTsbtn"
		Me.deleteTsbtn.Size = New Size(29, 22)
		Me.deleteTsbtn.Text = "De&l"
		AddHandler Me.deleteTsbtn.Click, New EventHandler(AddressOf deleteTsbtn_Click)
		' 
		' statusBarTstrp
		' 
		Me.statusBarTstrp.Items.AddRange(New ToolStripItem() {Me.stsPnlTstrpts, Me.srvcsNumberTstrpts})
		Me.statusBarTstrp.Location = New Point(0, 523)
		Me.statusBarTstrp.Name = "statusBarTstrp"
		Me.statusBarTstrp.Size = New Size(984, 22)
		Me.statusBarTstrp.TabIndex = 1
		Me.statusBarTstrp.Text = "statusBarTstrp"
		' 
		' stsPnlTstrpts
		' 
		Me.stsPnlTstrpts.Name = "stsPnlTstrpts"
		Me.stsPnlTstrpts.Size = New Size(52, 17)
		Me.stsPnlTstrpts.Text = "stsPnlTstrpts"
		' 
		' srvcsNumberTstrpts
		' 
		Me.srvcsNumberTstrpts.Name = "srvcsNumberTstrpts"
		Me.srvcsNumberTstrpts.Size = New Size(46, 17)
		Me.srvcsNumberTstrpts.Text = "srvcsNumberTstrpts"
		' 
		' section1ScndContainerSpltcntnr
		' 
		Me.section1ScndContainerSpltcntnr.BorderStyle = BorderStyle.FixedSingle
		Me.section1ScndContainerSpltcntnr.Dock = DockStyle.Fill
		Me.section1ScndContainerSpltcntnr.Location = New Point(0, 25)
		Me.section1ScndContainerSpltcntnr.Name = "section1ScndContainerSpltcntnr"
		' 
		' section1ScndContainerSpltcntnr.Panel1
		' 
		Me.section1ScndContainerSpltcntnr.Panel1.Controls.Add(Me.startSelectSrvcBtn)
		Me.section1ScndContainerSpltcntnr.Panel1.Controls.Add(Me.refreshSrvcsLstsBtn)
		Me.section1ScndContainerSpltcntnr.Panel1.Controls.Add(Me.toolsSlcBtn)
		Me.section1ScndContainerSpltcntnr.Panel1.Controls.Add(Me.closeBtn)
		' 
		' section1ScndContainerSpltcntnr.Panel2
		' 
		Me.section1ScndContainerSpltcntnr.Panel2.Controls.Add(Me.section2ScndContainerSpltcntnr)
		Me.section1ScndContainerSpltcntnr.Size = New Size(984, 498)
		Me.section1ScndContainerSpltcntnr.SplitterDistance = 142
		Me.section1ScndContainerSpltcntnr.TabIndex = 2
		' 
		' startSelectSrvcBtn
		' 
		Me.startSelectSrvcBtn.Location = New Point(11, 162)
		Me.startSelectSrvcBtn.Name = "startSelectSrvcBtn"
		Me.startSelectSrvcBtn.Size = New Size(121, 23)
		Me.startSelectSrvcBtn.TabIndex = 2
		Me.startSelectSrvcBtn.Text = "Start registry editor"
		Me.startSelectSrvcBtn.UseVisualStyleBackColor = True
		AddHandler Me.startSelectSrvcBtn.Click, New EventHandler(AddressOf startRegeditBtn_Click)
		' 
		' refreshSrvcsLstsBtn
		' 
		Me.refreshSrvcsLstsBtn.Location = New Point(11, 82)
		Me.refreshSrvcsLstsBtn.Name = "refreshSrvcsLstsBtn"
		Me.refreshSrvcsLstsBtn.Size = New Size(121, 47)
		Me.refreshSrvcsLstsBtn.TabIndex = 1
		Me.refreshSrvcsLstsBtn.Text = "Refresh services list"
		Me.refreshSrvcsLstsBtn.UseVisualStyleBackColor = True
		AddHandler Me.refreshSrvcsLstsBtn.Click, New EventHandler(AddressOf appRadBtn_Click)
		' 
		' toolsSlcBtn
		' 
		Me.toolsSlcBtn.Dock = DockStyle.Top
		Me.toolsSlcBtn.Enabled = False
		Me.toolsSlcBtn.FlatStyle = FlatStyle.Flat
		Me.toolsSlcBtn.Location = New Point(0, 0)
		Me.toolsSlcBtn.Name = "toolsSlcBtn"
		Me.toolsSlcBtn.Size = New Size(140, 23)
		Me.toolsSlcBtn.TabIndex = 0
		Me.toolsSlcBtn.Text = "Tools"
		Me.toolsSlcBtn.UseVisualStyleBackColor = True
		' 
		' closeBtn
		' 
		Me.closeBtn.Location = New Point(11, 29)
		Me.closeBtn.Name = "closeBtn"
		Me.closeBtn.Size = New Size(121, 47)
		Me.closeBtn.TabIndex = 0
		Me.closeBtn.Text = "Close"
		Me.closeBtn.UseVisualStyleBackColor = True
		AddHandler Me.closeBtn.Click, New EventHandler(AddressOf allRadBtn_Click)
		' 
		' section2ScndContainerSpltcntnr
		' 
		Me.section2ScndContainerSpltcntnr.BorderStyle = BorderStyle.FixedSingle
		Me.section2ScndContainerSpltcntnr.Dock = DockStyle.Fill
		Me.section2ScndContainerSpltcntnr.Location = New Point(0, 0)
		Me.section2ScndContainerSpltcntnr.Name = "section2ScndContainerSpltcntnr"
		Me.section2ScndContainerSpltcntnr.Orientation = Orientation.Horizontal
		' 
		' section2ScndContainerSpltcntnr.Panel1
		' 
		Me.section2ScndContainerSpltcntnr.Panel1.Controls.Add(Me.section2SlcVw)
		Me.section2ScndContainerSpltcntnr.Panel1.Controls.Add(Me.closeSlcBtn)
		' 
		' section2ScndContainerSpltcntnr.Panel2
		' 
		Me.section2ScndContainerSpltcntnr.Panel2.Controls.Add(Me.desciptionSectorLbl)
		Me.section2ScndContainerSpltcntnr.Panel2.Controls.Add(Me.serviceSlcPctrbxl)
		Me.section2ScndContainerSpltcntnr.Size = New Size(838, 498)
		Me.section2ScndContainerSpltcntnr.SplitterDistance = 368
		Me.section2ScndContainerSpltcntnr.TabIndex = 0
		' 
		' section2SlcVw
		' 
		Me.section2SlcVw.Columns.AddRange(New ColumnHeader() {Me.serviceNameSlcClmnhdr, Me.displayNameSlcClmnhdr, Me.statusSlcClmnhdr, Me.arguamentsSlcClmnhdr, Me.companySlcClmnhdr, Me.startupMdSlcClmnhdr, Me.lblLogeAsSlcClmnhdr, Me.fullPathSlcClmnhdr, Me.currlnctrlSlcClmnhdr})
		Me.section2SlcVw.ContextMenuStrip = Me.srvcCxtMnStrp
		Me.section2SlcVw.Dock = DockStyle.Fill
		Me.section2SlcVw.FullRowSelect = True
		Me.section2SlcVw.Location = New Point(0, 23)
		Me.section2SlcVw.MultiSelect = False
		Me.section2SlcVw.Name = "section2SlcVw"
		Me.section2SlcVw.Size = New Size(836, 343)
		Me.section2SlcVw.TabIndex = 2
		Me.section2SlcVw.UseCompatibleStateImageBehavior = False
		Me.section2SlcVw.View = View.Details
		AddHandler Me.section2SlcVw.SelectedIndexChanged, New EventHandler(AddressOf section2SlcVw_SelectedIndexChanged)
		AddHandler Me.section2SlcVw.ColumnClick, New ColumnClickEventHandler(AddressOf section2SlcVw_ColumnClick)
		' 
		' serviceNameSlcClmnhdr
		' 
		Me.serviceNameSlcClmnhdr.Text = "Service Name"
		Me.serviceNameSlcClmnhdr.Width = 180
		' 
		' displayNameSlcClmnhdr
		' 
		Me.displayNameSlcClmnhdr.Text = "Display Name"
		' 
		' statusSlcClmnhdr
		' 
		Me.statusSlcClmnhdr.Text = "Status"
		Me.statusSlcClmnhdr.Width = 80
		' 
		' arguamentsSlcClmnhdr
		' 
		Me.arguamentsSlcClmnhdr.Text = "Path and filename"
		Me.arguamentsSlcClmnhdr.Width = 245
		' 
		' companySlcClmnhdr
		' 
		Me.companySlcClmnhdr.Text = "Publisher"
		Me.companySlcClmnhdr.Width = 67
		' 
		' startupMdSlcClmnhdr
		' 
		Me.startupMdSlcClmnhdr.Text = "Startup Type"
		Me.startupMdSlcClmnhdr.Width = 75
		' 
		' lblLogeAsSlcClmnhdr
		' 
		Me.lblLogeAsSlcClmnhdr.Text = "Log In As"
		Me.lblLogeAsSlcClmnhdr.Width = 103
		' 
		' fullPathSlcClmnhdr
		' 
		Me.fullPathSlcClmnhdr.Text = String.Empty
		Me.fullPathSlcClmnhdr.Width = 0
		' 
		' currlnctrlSlcClmnhdr
		' 
		Me.currlnctrlSlcClmnhdr.Text = "Text service list"
		Me.currlnctrlSlcClmnhdr.Width = 0
		' 
		' srvcCxtMnStrp
		' 
		Me.srvcCxtMnStrp.Items.AddRange(New ToolStripItem() {Me.srvcSstndQttmi, Me.menuItemSept, Me.startSslcTttmi, Me.stopSslcTttmi, Me.pauseSslcTttmi, Me.restartSslcTttmi, Me.menuListItemSepet, Me.slcRfrshTami, Me.slcFndtsmi, Me.servicesSeparatorCxtMnStrpSeparator4, Me.automaticSlcCntxtmnu, Me.manualSlcCntxtmnu, Me.disabledSlcCntxtmnu, Me.openTsddbtn1, Me.servicesSeparatorCxtMnStripSeparator5, Me.propertiesSlcCntxtmnu, Me.servicesSeparatorCxtMnStrpSeparator6, Me.deleteSlcCntxtmnu})
		Me.srvcCxtMnStrp.Name = "srvcCxtMnStrp"
		Me.srvcCxtMnStrp.Size = New Size(189, 320)
		' 
		' srvcSstndQttmi
		' 
		Me.srvcSstndQttmi.DropDownItems.AddRange(New ToolStripItem() {Me.srvcSstndInfoTsmni, Me.srvcSstndQuitQttmi})
		Me.srvcSstndQttmi.Name = "srvcSstndQttmi"
		Me.srvcSstndQttmi.Size = New Size(188, 22)
		Me.srvcSstndQttmi.Text = "&Service"
		' 
		' srvcSstndInfoTsmni
		' 
		Me.srvcSstndInfoTsmni.Name = "srvcSstndInfoTsmni"
		Me.srvcSstndInfoTsmni.Size = New Size(126, 22)
		Me.srvcSstndInfoTsmni.Text = "&Info"
		AddHandler Me.srvcSstndInfoTsmni.Click, New EventHandler(AddressOf srvcSstndInfoTsmni_Click)
		' 
		' srvcSstndQuitQttmi
		' 
		Me.srvcSstndQuitQttmi.Name = "srvcSstndQuitQttmi"
		Me.srvcSstndQuitQttmi.Size = New Size(126, 22)
		Me.srvcSstndQuitQttmi.Text = "&Quit"
		AddHandler Me.srvcSstndQuitQttmi.Click, New EventHandler(AddressOf srvcSstndQuitQttmi_Click)
		' 
		' menuItemSept
		' 
		Me.menuItemSept.Name = "menuItemSept"
		Me.menuItemSept.Size = New Size(185, 6)
		' 
		' startSslcTttmi
		' 
		Me.startSslcTttmi.Name = "startSslcTttmi"
		Me.startSslcTttmi.Size = New Size(188, 22)
		Me.startSslcTttmi.Text = "S&tart"
		AddHandler Me.startSslcTttmi.Click, New EventHandler(AddressOf startSslcTttmi_Click)
		' 
		' stopSslcTttmi
		' 
		Me.stopSslcTttmi.Name = "stopSslcTttmi"
		Me.stopSslcTttmi.Size = New Size(188, 22)
		Me.stopSslcTttmi.Text = "S&top"
		AddHandler Me.stopSslcTttmi.Click, New EventHandler(AddressOf stopSslcTttmi_Click)
		' 
		' pauseSslcTttmi
		' 
		Me.pauseSslcTttmi.Name = "pauseSslcTttmi"
		Me.pauseSslcTttmi.Size = New Size(188, 22)
		Me.pauseSslcTttmi.Text = "&Pause"
		AddHandler Me.pauseSslcTttmi.Click, New EventHandler(AddressOf pauseSslcTttmi_Click)
		' 
		' restartSslcTttmi
		' 
		Me.restartSslcTttmi.Name = "restartSslcTttmi"
		Me.restartSslcTttmi.Size = New Size(188, 22)
		Me.restartSslcTttmi.Text = "R&estart"
		AddHandler Me.restartSslcTttmi.Click, New EventHandler(AddressOf restartSslcTttmi_Click)
		' 
		' menuListItemSepet
		' 
		Me.menuListItemSepet.Name = "menuListItemSepet"
		Me.menuListItemSepet.Size = New Size(185, 6)
		' 
		' slcRfrshTami
		' 
		Me.slcRfrshTami.Name = "slcRfrshTami"
		Me.slcRfrshTami.Size = New Size(188, 22)
		Me.slcRfrshTami.Text = "R&efresh"
		AddHandler Me.slcRfrshTami.Click, New EventHandler(AddressOf slcRfrshTami_Click)
		' 
		' slcFndtsmi
		' 
		Me.slcFndtsmi.Name = "slcFndtsmi"
		Me.slcFndtsmi.Size = New Size(188, 22)
		Me.slcFndtsmi.Text = "&Find..."
		AddHandler Me.slcFndtsmi.Click, New EventHandler(AddressOf slcFndtsmi_Click)
		' 
		' servicesSeparatorCxtMnStrpSeparator4
		' 
		Me.servicesSeparatorCxtMnStrpSeparator4.Name = "servicesSeparatorCxtMnStrpSeparator4"
		Me.servicesSeparatorCxtMnStrpSeparator4.Size = New Size(185, 6)
		' 
		' automaticSlcCntxtmnu
		' 
		Me.automaticSlcCntxtmnu.Name = "automaticSlcCntxtmnu"
		Me.automaticSlcCntxtmnu.Size = New Size(188, 22)
		Me.automaticSlcCntxtmnu.Text = "&Auto"
		AddHandler Me.automaticSlcCntxtmnu.Click, New EventHandler(AddressOf automaticSlcCntxtmnu_Click)
		' 
		' manualSlcCntxtmnu
		' 
		Me.manualSlcCntxtmnu.Name = "manualSlcCntxtmnu"
		Me.manualSlcCntxtmnu.Size = New Size(188, 22)
		Me.manualSlcCntxtmnu.Text = "Manua&l"
		AddHandler Me.manualSlcCntxtmnu.Click, New EventHandler(AddressOf manualSlcCntxtmnu_Click)
		' 
		' disabledSlcCntxtmnu
		' 
		Me.disabledSlcCntxtmnu.Name = "disabledSlcCntxtmnu"
		Me.disabledSlcCntxtmnu.Size = New Size(188, 22)
		Me.disabledSlcCntxtmnu.Text = "&Disable"
		AddHandler Me.disabledSlcCntxtmnu.Click, New EventHandler(AddressOf disabledSlcCntxtmnu_Click)
		' 
		' openTsddbtn1
		' 
		Me.openTsddbtn1.DropDownItems.AddRange(New ToolStripItem() {Me.servicesItemToolStripMenuItem2, Me.servicesKeySlcCntxtmnu})
		Me.openTsddbtn1.Name = "openTsddbtn1"
		Me.openTsddbtn1.Size = New Size(188, 22)
		Me.openTsddbtn1.Text = "Open &regedit to"
		' 
		' servicesItemToolStripMenuItem2
		' 
		Me.servicesItemToolStripMenuItem2.Name = "servicesItemToolStripMenuItem2"
		Me.servicesItemToolStripMenuItem2.Size = New Size(200, 22)
		Me.servicesItemToolStripMenuItem2.Text = "&Services"
		AddHandler Me.servicesItemToolStripMenuItem2.Click, New EventHandler(AddressOf servicesItemSlcCntxtmnu_Click)
		' 
		' servicesKeySlcCntxtmnu
		' 
		Me.servicesKeySlcCntxtmnu.Name = "servicesKeySlcCntxtmnu"
		Me.servicesKeySlcCntxtmnu.Size = New Size(200, 22)
		Me.servicesKeySlcCntxtmnu.Text = "Services &Key"
		AddHandler Me.servicesKeySlcCntxtmnu.Click, New EventHandler(AddressOf servicesKeySlcCntxtmnu_Click)
		' 
		' servicesSeparatorCxtMnStripSeparator5
		' 
		Me.servicesSeparatorCxtMnStripSeparator5.Name = "servicesSeparatorCxtMnStripSeparator5"
		Me.servicesSeparatorCxtMnStripSeparator5.Size = New Size(185, 6)
		' 
		' propertiesSlcCntxtmnu
		' 
		Me.propertiesSlcCntxtmnu.Name = "propertiesSlcCntxtmnu"
		Me.propertiesSlcCntxtmnu.Size = New Size(188, 22)
		Me.propertiesSlcCntxtmnu.Text = "Pr&op."
		AddHandler Me.propertiesSlcCntxtmnu.Click, New EventHandler(AddressOf propertiesSlcCntxtmnu_Click)
		' 
		' servicesSeparatorCxtMnStrpSeparator6
		' 
		Me.servicesSeparatorCxtMnStrpSeparator6.Name = "servicesSeparatorCxtMnStrpSeparator6"
		Me.servicesSeparatorCxtMnStrpSeparator6.Size = New Size(185, 6)
		' 
		' deleteSlcCntxtmnu
		' 
		Me.deleteSlcCntxtmnu.Name = "deleteSlcCntxtmnu"
		Me.deleteSlcCntxtmnu.Size = New Size(188, 22)
		Me.deleteSlcCntxtmnu.Text = "De&l"
		AddHandler Me.deleteSlcCntxtmnu.Click, New EventHandler(AddressOf deleteSlcCntxtmnu_Click)
		' 
		' closeSlcBtn
		' 
		Me.closeSlcBtn.Dock = DockStyle.Top
		Me.closeSlcBtn.Enabled = False
		Me.closeSlcBtn.FlatStyle = FlatStyle.Flat
		Me.closeSlcBtn.Location = New Point(0, 0)
		Me.closeSlcBtn.Name = "closeSlcBtn"
		Me.closeSlcBtn.Size = New Size(836, 23)
		Me.closeSlcBtn.TabIndex = 1
		Me.closeSlcBtn.Text = "#nfoForSlctdItm"
		Me.closeSlcBtn.UseVisualStyleBackColor = True
		' 
		' desciptionSectorLbl
		' 
		Me.desciptionSectorLbl.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
		Me.desciptionSectorLbl.Location = New Point(78, 23)
		Me.desciptionSectorLbl.Name = "desciptionSectorLbl"
		Me.desciptionSectorLbl.Size = New Size(627, 40)
		Me.desciptionSectorLbl.TabIndex = 1
		Me.desciptionSectorLbl.Text = "desciptionSectorLbl"
		' 
		' serviceSlcPctrbxl
		' 
		Me.serviceSlcPctrbxl.Location = New Point(25, 23)
		Me.serviceSlcPctrbxl.Name = "serviceSlcPctrbxl"
		Me.serviceSlcPctrbxl.Size = New Size(47, 40)
		Me.serviceSlcPctrbxl.TabIndex = 0
		Me.serviceSlcPctrbxl.TabStop = False
		' 
		' slctBackgndWrkr
		' 
		AddHandler Me.slctBackgndWrkr.DoWork, New System.ComponentModel.DoWorkEventHandler(AddressOf slctBackgndWrkr_DoWork)
		AddHandler Me.slctBackgndWrkr.RunWorkerCompleted, New System.ComponentModel.RunWorkerCompletedEventHandler(AddressOf slctBackgndWrkr_RunWorkerCompleted)
		' 
		' selectTmr
		' 
		AddHandler Me.selectTmr.Tick, New EventHandler(AddressOf selectTmr_Tick)
		' 
		' dfltImgLst
		' 
		Me.dfltImgLst.ColorDepth = ColorDepth.Depth32Bit
		Me.dfltImgLst.ImageSize = New Size(16, 16)
		Me.dfltImgLst.TransparentColor = Color.Transparent
		' 
		' tooltipBtn
		' 
		Me.tooltipBtn.DisplayStyle = ToolStripItemDisplayStyle.Text
		Me.tooltipBtn.Image = CType(resources.GetObject("tooltipBtn.Image"), Image)
		Me.tooltipBtn.ImageTransparentColor = Color.Magenta
		Me.tooltipBtn.Name = "tooltipBtn"
		Me.tooltipBtn.Size = New Size(44, 22)
		Me.tooltipBtn.Text = "Too&ltip"
		AddHandler Me.tooltipBtn.Click, New EventHandler(AddressOf tooltipBtn_Click)
		' 
		' servicesSeparatorTstrpSeparator6
		' 
		Me.servicesSeparatorTstrpSeparator6.Name = "servicesSeparatorTstrpSeparator6"
		Me.servicesSeparatorTstrpSeparator6.Size = New Size(6, 25)
		' 
		' servicesForm
		' 
		Me.AutoScaleDimensions = New SizeF(6.0F, 13.0F)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New Size(984, 545)
		Me.Controls.Add(Me.section1ScndContainerSpltcntnr)
		Me.Controls.Add(Me.statusBarTstrp)
		Me.Controls.Add(Me.toolBarTstrp)
		Me.Name = "servicesForm"
		Me.StartPosition = FormStartPosition.CenterScreen
		Me.Text = "Services"
		AddHandler Me.Load, New EventHandler(AddressOf servicesForm_Load)
		AddHandler Me.FormClosed, New FormClosedEventHandler(AddressOf servicesForm_FormClosed)
		AddHandler Me.Resize, New EventHandler(AddressOf servicesForm_Resize)
		Me.toolBarTstrp.ResumeLayout(False)
		Me.toolBarTstrp.PerformLayout()
		Me.statusBarTstrp.ResumeLayout(False)
		Me.statusBarTstrp.PerformLayout()
		Me.section1ScndContainerSpltcntnr.Panel1.ResumeLayout(False)
		Me.section1ScndContainerSpltcntnr.Panel2.ResumeLayout(False)
		Me.section1ScndContainerSpltcntnr.ResumeLayout(False)
		Me.section2ScndContainerSpltcntnr.Panel1.ResumeLayout(False)
		Me.section2ScndContainerSpltcntnr.Panel2.ResumeLayout(False)
		Me.section2ScndContainerSpltcntnr.ResumeLayout(False)
		Me.srvcCxtMnStrp.ResumeLayout(False)
		CType(Me.serviceSlcPctrbxl, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub

End Class
