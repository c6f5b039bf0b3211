<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim DayViewTimeRuler1 As DevExpress.XtraScheduler.TimeRuler = New DevExpress.XtraScheduler.TimeRuler
        Dim TimeRuler1 As DevExpress.XtraScheduler.TimeRuler = New DevExpress.XtraScheduler.TimeRuler
        Me.RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl
        Me.bbSaveAll = New DevExpress.XtraBars.BarButtonItem
        Me.ViewNavigatorBackwardItem1 = New DevExpress.XtraScheduler.UI.ViewNavigatorBackwardItem
        Me.ViewNavigatorForwardItem1 = New DevExpress.XtraScheduler.UI.ViewNavigatorForwardItem
        Me.ViewNavigatorTodayItem1 = New DevExpress.XtraScheduler.UI.ViewNavigatorTodayItem
        Me.ViewNavigatorZoomInItem1 = New DevExpress.XtraScheduler.UI.ViewNavigatorZoomInItem
        Me.ViewNavigatorZoomOutItem1 = New DevExpress.XtraScheduler.UI.ViewNavigatorZoomOutItem
        Me.ViewSelectorItem1 = New DevExpress.XtraScheduler.UI.ViewSelectorItem
        Me.ViewSelectorItem2 = New DevExpress.XtraScheduler.UI.ViewSelectorItem
        Me.ViewSelectorItem3 = New DevExpress.XtraScheduler.UI.ViewSelectorItem
        Me.ViewSelectorItem4 = New DevExpress.XtraScheduler.UI.ViewSelectorItem
        Me.ViewSelectorItem5 = New DevExpress.XtraScheduler.UI.ViewSelectorItem
        Me.ViewSelectorItem6 = New DevExpress.XtraScheduler.UI.ViewSelectorItem
        Me.BarButtonGroup1 = New DevExpress.XtraBars.BarButtonGroup
        Me.bbSettings = New DevExpress.XtraBars.BarButtonItem
        Me.bbSearch = New DevExpress.XtraBars.BarButtonItem
        Me.bbRefresh = New DevExpress.XtraBars.BarButtonItem
        Me.bbExport = New DevExpress.XtraBars.BarSubItem
        Me.bbExportPDF = New DevExpress.XtraBars.BarButtonItem
        Me.bbExportOutlook = New DevExpress.XtraBars.BarButtonItem
        Me.bbHideMe = New DevExpress.XtraBars.BarButtonItem
        Me.bbImport = New DevExpress.XtraBars.BarSubItem
        Me.bbImportOutlook = New DevExpress.XtraBars.BarButtonItem
        Me.bbImportVCalander = New DevExpress.XtraBars.BarButtonItem
        Me.bbImportICalender = New DevExpress.XtraBars.BarButtonItem
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.ViewSelectorRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.ViewSelectorRibbonPageGroup
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.ViewNavigatorRibbonPage1 = New DevExpress.XtraScheduler.UI.ViewNavigatorRibbonPage
        Me.ViewNavigatorRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.ViewNavigatorRibbonPageGroup
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar
        Me.DefaultToolTipController1 = New DevExpress.Utils.DefaultToolTipController(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsShowSchedule = New System.Windows.Forms.ToolStripMenuItem
        Me.tsPassword = New System.Windows.Forms.ToolStripTextBox
        Me.tsHideSchedule = New System.Windows.Forms.ToolStripMenuItem
        Me.SchedulerControl1 = New DevExpress.XtraScheduler.SchedulerControl
        Me.SchedulerStorage1 = New DevExpress.XtraScheduler.SchedulerStorage(Me.components)
        Me.RibbonViewNavigator1 = New DevExpress.XtraScheduler.UI.RibbonViewNavigator
        Me.RibbonViewSelector1 = New DevExpress.XtraScheduler.UI.RibbonViewSelector(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.SharedDictionaryStorage1 = New DevExpress.XtraSpellChecker.SharedDictionaryStorage(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.tmMonitor = New System.Windows.Forms.Timer(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.SchedulerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SchedulerStorage1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RibbonViewNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RibbonViewSelector1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationIcon = My.Resources.Resources.Clock
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.ExpandCollapseItem.Name = ""
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl.ExpandCollapseItem, Me.bbSaveAll, Me.ViewNavigatorBackwardItem1, Me.ViewNavigatorForwardItem1, Me.ViewNavigatorTodayItem1, Me.ViewNavigatorZoomInItem1, Me.ViewNavigatorZoomOutItem1, Me.ViewSelectorItem1, Me.ViewSelectorItem2, Me.ViewSelectorItem3, Me.ViewSelectorItem4, Me.ViewSelectorItem5, Me.ViewSelectorItem6, Me.BarButtonGroup1, Me.bbSettings, Me.bbSearch, Me.bbRefresh, Me.bbExport, Me.bbExportPDF, Me.bbExportOutlook, Me.bbHideMe, Me.bbImport, Me.bbImportOutlook, Me.bbImportVCalander, Me.bbImportICalender})
        Me.RibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl.MaxItemId = 28
        Me.RibbonControl.Name = "RibbonControl"
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1, Me.ViewNavigatorRibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(732, 144)
        Me.RibbonControl.StatusBar = Me.RibbonStatusBar
        Me.RibbonControl.ToolTipController = Me.DefaultToolTipController1.DefaultController
        '
        'bbSaveAll
        '
        Me.bbSaveAll.Caption = "Save All"
        Me.bbSaveAll.Id = 1
        Me.bbSaveAll.LargeGlyph = My.Resources.Resources.Save_32x32
        Me.bbSaveAll.Name = "bbSaveAll"
        '
        'ViewNavigatorBackwardItem1
        '
        Me.ViewNavigatorBackwardItem1.Glyph = CType(resources.GetObject("ViewNavigatorBackwardItem1.Glyph"), System.Drawing.Image)
        Me.ViewNavigatorBackwardItem1.GroupIndex = 1
        Me.ViewNavigatorBackwardItem1.Id = 2
        Me.ViewNavigatorBackwardItem1.LargeGlyph = CType(resources.GetObject("ViewNavigatorBackwardItem1.LargeGlyph"), System.Drawing.Image)
        Me.ViewNavigatorBackwardItem1.Name = "ViewNavigatorBackwardItem1"
        '
        'ViewNavigatorForwardItem1
        '
        Me.ViewNavigatorForwardItem1.Glyph = CType(resources.GetObject("ViewNavigatorForwardItem1.Glyph"), System.Drawing.Image)
        Me.ViewNavigatorForwardItem1.GroupIndex = 1
        Me.ViewNavigatorForwardItem1.Id = 3
        Me.ViewNavigatorForwardItem1.LargeGlyph = CType(resources.GetObject("ViewNavigatorForwardItem1.LargeGlyph"), System.Drawing.Image)
        Me.ViewNavigatorForwardItem1.Name = "ViewNavigatorForwardItem1"
        '
        'ViewNavigatorTodayItem1
        '
        Me.ViewNavigatorTodayItem1.Glyph = CType(resources.GetObject("ViewNavigatorTodayItem1.Glyph"), System.Drawing.Image)
        Me.ViewNavigatorTodayItem1.GroupIndex = 1
        Me.ViewNavigatorTodayItem1.Id = 4
        Me.ViewNavigatorTodayItem1.LargeGlyph = CType(resources.GetObject("ViewNavigatorTodayItem1.LargeGlyph"), System.Drawing.Image)
        Me.ViewNavigatorTodayItem1.Name = "ViewNavigatorTodayItem1"
        '
        'ViewNavigatorZoomInItem1
        '
        Me.ViewNavigatorZoomInItem1.Glyph = CType(resources.GetObject("ViewNavigatorZoomInItem1.Glyph"), System.Drawing.Image)
        Me.ViewNavigatorZoomInItem1.GroupIndex = 1
        Me.ViewNavigatorZoomInItem1.Id = 5
        Me.ViewNavigatorZoomInItem1.LargeGlyph = CType(resources.GetObject("ViewNavigatorZoomInItem1.LargeGlyph"), System.Drawing.Image)
        Me.ViewNavigatorZoomInItem1.Name = "ViewNavigatorZoomInItem1"
        '
        'ViewNavigatorZoomOutItem1
        '
        Me.ViewNavigatorZoomOutItem1.Glyph = CType(resources.GetObject("ViewNavigatorZoomOutItem1.Glyph"), System.Drawing.Image)
        Me.ViewNavigatorZoomOutItem1.GroupIndex = 1
        Me.ViewNavigatorZoomOutItem1.Id = 6
        Me.ViewNavigatorZoomOutItem1.LargeGlyph = CType(resources.GetObject("ViewNavigatorZoomOutItem1.LargeGlyph"), System.Drawing.Image)
        Me.ViewNavigatorZoomOutItem1.Name = "ViewNavigatorZoomOutItem1"
        '
        'ViewSelectorItem1
        '
        Me.ViewSelectorItem1.Glyph = CType(resources.GetObject("ViewSelectorItem1.Glyph"), System.Drawing.Image)
        Me.ViewSelectorItem1.GroupIndex = 1
        Me.ViewSelectorItem1.Id = 7
        Me.ViewSelectorItem1.LargeGlyph = CType(resources.GetObject("ViewSelectorItem1.LargeGlyph"), System.Drawing.Image)
        Me.ViewSelectorItem1.Name = "ViewSelectorItem1"
        Me.ViewSelectorItem1.SchedulerViewType = DevExpress.XtraScheduler.SchedulerViewType.Day
        '
        'ViewSelectorItem2
        '
        Me.ViewSelectorItem2.Glyph = CType(resources.GetObject("ViewSelectorItem2.Glyph"), System.Drawing.Image)
        Me.ViewSelectorItem2.GroupIndex = 1
        Me.ViewSelectorItem2.Id = 8
        Me.ViewSelectorItem2.LargeGlyph = CType(resources.GetObject("ViewSelectorItem2.LargeGlyph"), System.Drawing.Image)
        Me.ViewSelectorItem2.Name = "ViewSelectorItem2"
        Me.ViewSelectorItem2.SchedulerViewType = DevExpress.XtraScheduler.SchedulerViewType.WorkWeek
        '
        'ViewSelectorItem3
        '
        Me.ViewSelectorItem3.Glyph = CType(resources.GetObject("ViewSelectorItem3.Glyph"), System.Drawing.Image)
        Me.ViewSelectorItem3.GroupIndex = 1
        Me.ViewSelectorItem3.Id = 9
        Me.ViewSelectorItem3.LargeGlyph = CType(resources.GetObject("ViewSelectorItem3.LargeGlyph"), System.Drawing.Image)
        Me.ViewSelectorItem3.Name = "ViewSelectorItem3"
        Me.ViewSelectorItem3.SchedulerViewType = DevExpress.XtraScheduler.SchedulerViewType.Week
        '
        'ViewSelectorItem4
        '
        Me.ViewSelectorItem4.Glyph = CType(resources.GetObject("ViewSelectorItem4.Glyph"), System.Drawing.Image)
        Me.ViewSelectorItem4.GroupIndex = 1
        Me.ViewSelectorItem4.Id = 10
        Me.ViewSelectorItem4.LargeGlyph = CType(resources.GetObject("ViewSelectorItem4.LargeGlyph"), System.Drawing.Image)
        Me.ViewSelectorItem4.Name = "ViewSelectorItem4"
        Me.ViewSelectorItem4.SchedulerViewType = DevExpress.XtraScheduler.SchedulerViewType.Month
        '
        'ViewSelectorItem5
        '
        Me.ViewSelectorItem5.Glyph = CType(resources.GetObject("ViewSelectorItem5.Glyph"), System.Drawing.Image)
        Me.ViewSelectorItem5.GroupIndex = 1
        Me.ViewSelectorItem5.Id = 11
        Me.ViewSelectorItem5.LargeGlyph = CType(resources.GetObject("ViewSelectorItem5.LargeGlyph"), System.Drawing.Image)
        Me.ViewSelectorItem5.Name = "ViewSelectorItem5"
        Me.ViewSelectorItem5.SchedulerViewType = DevExpress.XtraScheduler.SchedulerViewType.Timeline
        '
        'ViewSelectorItem6
        '
        Me.ViewSelectorItem6.Glyph = CType(resources.GetObject("ViewSelectorItem6.Glyph"), System.Drawing.Image)
        Me.ViewSelectorItem6.GroupIndex = 1
        Me.ViewSelectorItem6.Id = 12
        Me.ViewSelectorItem6.LargeGlyph = CType(resources.GetObject("ViewSelectorItem6.LargeGlyph"), System.Drawing.Image)
        Me.ViewSelectorItem6.Name = "ViewSelectorItem6"
        Me.ViewSelectorItem6.SchedulerViewType = DevExpress.XtraScheduler.SchedulerViewType.Gantt
        '
        'BarButtonGroup1
        '
        Me.BarButtonGroup1.Caption = "BarButtonGroup1"
        Me.BarButtonGroup1.Id = 14
        Me.BarButtonGroup1.Name = "BarButtonGroup1"
        '
        'bbSettings
        '
        Me.bbSettings.Caption = "Options"
        Me.bbSettings.Id = 15
        Me.bbSettings.LargeGlyph = My.Resources.Resources.System
        Me.bbSettings.Name = "bbSettings"
        '
        'bbSearch
        '
        Me.bbSearch.Caption = "Search Apps"
        Me.bbSearch.Glyph = My.Resources.Resources.Search
        Me.bbSearch.Id = 16
        Me.bbSearch.Name = "bbSearch"
        '
        'bbRefresh
        '
        Me.bbRefresh.Caption = "Refresh"
        Me.bbRefresh.Glyph = My.Resources.Resources.Refresh
        Me.bbRefresh.Id = 17
        Me.bbRefresh.Name = "bbRefresh"
        '
        'bbExport
        '
        Me.bbExport.Caption = "Export"
        Me.bbExport.Id = 18
        Me.bbExport.LargeGlyph = My.Resources.Resources.Export_32x32
        Me.bbExport.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbExportPDF), New DevExpress.XtraBars.LinkPersistInfo(Me.bbExportOutlook)})
        Me.bbExport.Name = "bbExport"
        '
        'bbExportPDF
        '
        Me.bbExportPDF.Caption = "Export To PDF"
        Me.bbExportPDF.Glyph = My.Resources.Resources.pdficon
        Me.bbExportPDF.Id = 19
        Me.bbExportPDF.Name = "bbExportPDF"
        '
        'bbExportOutlook
        '
        Me.bbExportOutlook.Caption = "Export To Outlook"
        Me.bbExportOutlook.Glyph = My.Resources.Resources.outlook32
        Me.bbExportOutlook.Id = 20
        Me.bbExportOutlook.Name = "bbExportOutlook"
        '
        'bbHideMe
        '
        Me.bbHideMe.Caption = "Hide Window"
        Me.bbHideMe.Id = 21
        Me.bbHideMe.LargeGlyph = My.Resources.Resources.Options
        Me.bbHideMe.Name = "bbHideMe"
        ToolTipTitleItem1.Text = "Important Notice"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = resources.GetString("ToolTipItem1.Text")
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.bbHideMe.SuperTip = SuperToolTip1
        '
        'bbImport
        '
        Me.bbImport.Caption = "Import"
        Me.bbImport.Description = "Import Schedule From Outlook and more."
        Me.bbImport.Id = 23
        Me.bbImport.LargeGlyph = My.Resources.Resources.import64
        Me.bbImport.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbImportOutlook), New DevExpress.XtraBars.LinkPersistInfo(Me.bbImportVCalander), New DevExpress.XtraBars.LinkPersistInfo(Me.bbImportICalender)})
        Me.bbImport.Name = "bbImport"
        '
        'bbImportOutlook
        '
        Me.bbImportOutlook.Caption = "Import From Outlook"
        Me.bbImportOutlook.Glyph = My.Resources.Resources.outlook32
        Me.bbImportOutlook.Id = 25
        Me.bbImportOutlook.Name = "bbImportOutlook"
        '
        'bbImportVCalander
        '
        Me.bbImportVCalander.Caption = "Import From VCalender"
        Me.bbImportVCalander.Glyph = My.Resources.Resources.vcalender_32
        Me.bbImportVCalander.Id = 26
        Me.bbImportVCalander.Name = "bbImportVCalander"
        '
        'bbImportICalender
        '
        Me.bbImportICalender.Caption = "Import From ICalender"
        Me.bbImportICalender.Glyph = My.Resources.Resources.icalender_32
        Me.bbImportICalender.Id = 27
        Me.bbImportICalender.Name = "bbImportICalender"
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.ViewSelectorRibbonPageGroup1, Me.RibbonPageGroup2})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Main Menu"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.bbSaveAll)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.bbExport)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.bbImport)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Scheduler Options"
        '
        'ViewSelectorRibbonPageGroup1
        '
        Me.ViewSelectorRibbonPageGroup1.ItemLinks.Add(Me.ViewSelectorItem1)
        Me.ViewSelectorRibbonPageGroup1.ItemLinks.Add(Me.ViewSelectorItem2)
        Me.ViewSelectorRibbonPageGroup1.ItemLinks.Add(Me.ViewSelectorItem3)
        Me.ViewSelectorRibbonPageGroup1.ItemLinks.Add(Me.ViewSelectorItem4)
        Me.ViewSelectorRibbonPageGroup1.ItemLinks.Add(Me.ViewSelectorItem5)
        Me.ViewSelectorRibbonPageGroup1.ItemLinks.Add(Me.ViewSelectorItem6)
        Me.ViewSelectorRibbonPageGroup1.Name = "ViewSelectorRibbonPageGroup1"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.bbSearch)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.bbRefresh)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.bbSettings)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.bbHideMe)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Settings"
        '
        'ViewNavigatorRibbonPage1
        '
        Me.ViewNavigatorRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ViewNavigatorRibbonPageGroup1})
        Me.ViewNavigatorRibbonPage1.Name = "ViewNavigatorRibbonPage1"
        '
        'ViewNavigatorRibbonPageGroup1
        '
        Me.ViewNavigatorRibbonPageGroup1.ItemLinks.Add(Me.ViewNavigatorBackwardItem1)
        Me.ViewNavigatorRibbonPageGroup1.ItemLinks.Add(Me.ViewNavigatorForwardItem1)
        Me.ViewNavigatorRibbonPageGroup1.ItemLinks.Add(Me.ViewNavigatorTodayItem1)
        Me.ViewNavigatorRibbonPageGroup1.ItemLinks.Add(Me.ViewNavigatorZoomInItem1)
        Me.ViewNavigatorRibbonPageGroup1.ItemLinks.Add(Me.ViewNavigatorZoomOutItem1)
        Me.ViewNavigatorRibbonPageGroup1.Name = "ViewNavigatorRibbonPageGroup1"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 578)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RibbonControl
        Me.RibbonStatusBar.Size = New System.Drawing.Size(732, 31)
        '
        'DefaultToolTipController1
        '
        Me.DefaultToolTipController1.DefaultController.Rounded = True
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.ContextMenuStrip1, DevExpress.Utils.DefaultBoolean.[Default])
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsShowSchedule, Me.tsHideSchedule})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(155, 70)
        '
        'tsShowSchedule
        '
        Me.tsShowSchedule.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsPassword})
        Me.tsShowSchedule.Name = "tsShowSchedule"
        Me.tsShowSchedule.Size = New System.Drawing.Size(154, 22)
        Me.tsShowSchedule.Text = "Show Schedule"
        '
        'tsPassword
        '
        Me.tsPassword.Name = "tsPassword"
        Me.tsPassword.Size = New System.Drawing.Size(100, 23)
        Me.tsPassword.ToolTipText = "Enter Password Then Hit Enter Key"
        '
        'tsHideSchedule
        '
        Me.tsHideSchedule.Name = "tsHideSchedule"
        Me.tsHideSchedule.Size = New System.Drawing.Size(154, 22)
        Me.tsHideSchedule.Text = "Hide Schedule"
        '
        'SchedulerControl1
        '
        Me.SchedulerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SchedulerControl1.Location = New System.Drawing.Point(0, 144)
        Me.SchedulerControl1.MenuManager = Me.RibbonControl
        Me.SchedulerControl1.Name = "SchedulerControl1"
        Me.SchedulerControl1.Size = New System.Drawing.Size(732, 434)
        Me.SchedulerControl1.Start = New Date(2012, 4, 11, 0, 0, 0, 0)
        Me.SchedulerControl1.Storage = Me.SchedulerStorage1
        Me.SchedulerControl1.TabIndex = 2
        Me.SchedulerControl1.Text = "SchedulerControl1"
        Me.SchedulerControl1.Views.DayView.TimeRulers.Add(DayViewTimeRuler1)
        Me.SchedulerControl1.Views.WorkWeekView.TimeRulers.Add(TimeRuler1)
        '
        'RibbonViewNavigator1
        '
        Me.RibbonViewNavigator1.RibbonControl = Me.RibbonControl
        Me.RibbonViewNavigator1.SchedulerControl = Me.SchedulerControl1
        Me.RibbonViewNavigator1.TargetRibbonPageName = Nothing
        '
        'RibbonViewSelector1
        '
        Me.RibbonViewSelector1.RibbonControl = Me.RibbonControl
        Me.RibbonViewSelector1.SchedulerControl = Me.SchedulerControl1
        Me.RibbonViewSelector1.TargetRibbonPageName = Nothing
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "XScheduler Pro Menu"
        Me.NotifyIcon1.Visible = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'tmMonitor
        '
        Me.tmMonitor.Interval = 15000
        '
        'frmMain
        '
        Me.AllowFormGlass = DevExpress.Utils.DefaultBoolean.[False]
        Me.DefaultToolTipController1.SetAllowHtmlText(Me, DevExpress.Utils.DefaultBoolean.[Default])
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(732, 609)
        Me.Controls.Add(Me.SchedulerControl1)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.RibbonControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.Ribbon = Me.RibbonControl
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "XScheduler Pro v2.1"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.SchedulerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SchedulerStorage1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RibbonViewNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RibbonViewSelector1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents SchedulerControl1 As DevExpress.XtraScheduler.SchedulerControl
    Friend WithEvents AppointmentBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ResourceBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents bbSaveAll As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SchedulerStorage1 As DevExpress.XtraScheduler.SchedulerStorage
    Friend WithEvents ViewNavigatorBackwardItem1 As DevExpress.XtraScheduler.UI.ViewNavigatorBackwardItem
    Friend WithEvents ViewNavigatorForwardItem1 As DevExpress.XtraScheduler.UI.ViewNavigatorForwardItem
    Friend WithEvents ViewNavigatorTodayItem1 As DevExpress.XtraScheduler.UI.ViewNavigatorTodayItem
    Friend WithEvents ViewNavigatorZoomInItem1 As DevExpress.XtraScheduler.UI.ViewNavigatorZoomInItem
    Friend WithEvents ViewNavigatorZoomOutItem1 As DevExpress.XtraScheduler.UI.ViewNavigatorZoomOutItem
    Friend WithEvents ViewNavigatorRibbonPage1 As DevExpress.XtraScheduler.UI.ViewNavigatorRibbonPage
    Friend WithEvents ViewNavigatorRibbonPageGroup1 As DevExpress.XtraScheduler.UI.ViewNavigatorRibbonPageGroup
    Friend WithEvents RibbonViewNavigator1 As DevExpress.XtraScheduler.UI.RibbonViewNavigator
    Friend WithEvents ViewSelectorItem1 As DevExpress.XtraScheduler.UI.ViewSelectorItem
    Friend WithEvents ViewSelectorItem2 As DevExpress.XtraScheduler.UI.ViewSelectorItem
    Friend WithEvents ViewSelectorItem3 As DevExpress.XtraScheduler.UI.ViewSelectorItem
    Friend WithEvents ViewSelectorItem4 As DevExpress.XtraScheduler.UI.ViewSelectorItem
    Friend WithEvents ViewSelectorItem5 As DevExpress.XtraScheduler.UI.ViewSelectorItem
    Friend WithEvents ViewSelectorItem6 As DevExpress.XtraScheduler.UI.ViewSelectorItem
    Friend WithEvents ViewSelectorRibbonPageGroup1 As DevExpress.XtraScheduler.UI.ViewSelectorRibbonPageGroup
    Friend WithEvents RibbonViewSelector1 As DevExpress.XtraScheduler.UI.RibbonViewSelector
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents SharedDictionaryStorage1 As DevExpress.XtraSpellChecker.SharedDictionaryStorage
    Friend WithEvents BarButtonGroup1 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents bbSettings As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbSearch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbRefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents DefaultToolTipController1 As DevExpress.Utils.DefaultToolTipController
    Friend WithEvents bbExport As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbExportPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbExportOutlook As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbHideMe As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsShowSchedule As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsPassword As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsHideSchedule As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bbImport As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbImportOutlook As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbImportVCalander As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbImportICalender As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents tmMonitor As System.Windows.Forms.Timer

End Class
