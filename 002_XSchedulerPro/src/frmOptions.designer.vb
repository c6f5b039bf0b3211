<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbSave = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.txtMobileNumber = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ckEnableSMS = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.txtActivationKey = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdActivate = New DevExpress.XtraEditors.SimpleButton()
        Me.txtTrialKey = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.txtEmailAddress = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.ckIsRegistered = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.spTimeScale = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.cboViewType = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.txtPassword = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.ckPasswordProtection = New DevExpress.XtraEditors.CheckEdit()
        Me.ppLoading = New DevExpress.XtraWaitForm.ProgressPanel()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.txtMobileNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckEnableSMS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.txtActivationKey.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTrialKey.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmailAddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckIsRegistered.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.spTimeScale.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboViewType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckPasswordProtection.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationIcon = My.Resources.Resources.Clock
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.ExpandCollapseItem.Name = ""
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl.ExpandCollapseItem, Me.bbSave})
        Me.RibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl.MaxItemId = 2
        Me.RibbonControl.Name = "RibbonControl"
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(628, 144)
        Me.RibbonControl.StatusBar = Me.RibbonStatusBar
        '
        'bbSave
        '
        Me.bbSave.Caption = "Save And Close"
        Me.bbSave.Id = 1
        Me.bbSave.LargeGlyph = My.Resources.Resources.SaveAndClose_32x32
        Me.bbSave.Name = "bbSave"
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Main Menu"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.bbSave)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Option Actions"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 437)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RibbonControl
        Me.RibbonStatusBar.Size = New System.Drawing.Size(628, 31)
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.txtMobileNumber)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.ckEnableSMS)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Location = New System.Drawing.Point(0, 144)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(313, 96)
        Me.GroupControl1.TabIndex = 2
        Me.GroupControl1.Text = "Reminder Settings"
        '
        'txtMobileNumber
        '
        Me.txtMobileNumber.Location = New System.Drawing.Point(143, 62)
        Me.txtMobileNumber.MenuManager = Me.RibbonControl
        Me.txtMobileNumber.Name = "txtMobileNumber"
        Me.txtMobileNumber.Properties.LookAndFeel.SkinName = "Blue"
        Me.txtMobileNumber.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.txtMobileNumber.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.None
        Me.txtMobileNumber.Properties.Mask.EditMask = "(\(\d\d\d\))?\d{1,3}-\d\d\d-\d\d\d\d"
        Me.txtMobileNumber.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtMobileNumber.Size = New System.Drawing.Size(144, 20)
        Me.txtMobileNumber.TabIndex = 3
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(14, 65)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(90, 13)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Enter Cell Number:"
        '
        'ckEnableSMS
        '
        Me.ckEnableSMS.Location = New System.Drawing.Point(141, 28)
        Me.ckEnableSMS.MenuManager = Me.RibbonControl
        Me.ckEnableSMS.Name = "ckEnableSMS"
        Me.ckEnableSMS.Properties.Caption = "Enabled"
        Me.ckEnableSMS.Properties.LookAndFeel.SkinName = "Blue"
        Me.ckEnableSMS.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.ckEnableSMS.Size = New System.Drawing.Size(75, 19)
        Me.ckEnableSMS.TabIndex = 1
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(14, 31)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(112, 13)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Enable SMS Reminders:"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.ppLoading)
        Me.GroupControl2.Controls.Add(Me.txtActivationKey)
        Me.GroupControl2.Controls.Add(Me.LabelControl11)
        Me.GroupControl2.Controls.Add(Me.cmdActivate)
        Me.GroupControl2.Controls.Add(Me.txtTrialKey)
        Me.GroupControl2.Controls.Add(Me.LabelControl5)
        Me.GroupControl2.Controls.Add(Me.txtEmailAddress)
        Me.GroupControl2.Controls.Add(Me.LabelControl3)
        Me.GroupControl2.Controls.Add(Me.ckIsRegistered)
        Me.GroupControl2.Controls.Add(Me.LabelControl4)
        Me.GroupControl2.Location = New System.Drawing.Point(319, 144)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(302, 208)
        Me.GroupControl2.TabIndex = 5
        Me.GroupControl2.Text = "Application Specific"
        '
        'txtActivationKey
        '
        Me.txtActivationKey.Location = New System.Drawing.Point(143, 129)
        Me.txtActivationKey.MenuManager = Me.RibbonControl
        Me.txtActivationKey.Name = "txtActivationKey"
        Me.txtActivationKey.Properties.LookAndFeel.SkinName = "Metropolis"
        Me.txtActivationKey.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.txtActivationKey.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.None
        Me.txtActivationKey.Properties.Mask.EditMask = "(\(\d\d\d\))?\d{1,3}-\d\d\d-\d\d\d\d"
        Me.txtActivationKey.Size = New System.Drawing.Size(144, 20)
        Me.txtActivationKey.TabIndex = 8
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(14, 132)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(73, 13)
        Me.LabelControl11.TabIndex = 7
        Me.LabelControl11.Text = "Activation Key:"
        '
        'cmdActivate
        '
        Me.cmdActivate.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdActivate.Appearance.Options.UseFont = True
        Me.cmdActivate.Location = New System.Drawing.Point(188, 159)
        Me.cmdActivate.Name = "cmdActivate"
        Me.cmdActivate.Size = New System.Drawing.Size(99, 36)
        Me.cmdActivate.TabIndex = 6
        Me.cmdActivate.Text = "Activate"
        '
        'txtTrialKey
        '
        Me.txtTrialKey.Location = New System.Drawing.Point(143, 98)
        Me.txtTrialKey.MenuManager = Me.RibbonControl
        Me.txtTrialKey.Name = "txtTrialKey"
        Me.txtTrialKey.Properties.LookAndFeel.SkinName = "Metropolis"
        Me.txtTrialKey.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.txtTrialKey.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.None
        Me.txtTrialKey.Properties.Mask.EditMask = "(\(\d\d\d\))?\d{1,3}-\d\d\d-\d\d\d\d"
        Me.txtTrialKey.Properties.ReadOnly = True
        Me.txtTrialKey.Size = New System.Drawing.Size(144, 20)
        Me.txtTrialKey.TabIndex = 5
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(14, 101)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(45, 13)
        Me.LabelControl5.TabIndex = 4
        Me.LabelControl5.Text = "Trial Key:"
        '
        'txtEmailAddress
        '
        Me.txtEmailAddress.Location = New System.Drawing.Point(143, 66)
        Me.txtEmailAddress.MenuManager = Me.RibbonControl
        Me.txtEmailAddress.Name = "txtEmailAddress"
        Me.txtEmailAddress.Properties.LookAndFeel.SkinName = "Metropolis"
        Me.txtEmailAddress.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.txtEmailAddress.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.None
        Me.txtEmailAddress.Properties.Mask.EditMask = "(\(\d\d\d\))?\d{1,3}-\d\d\d-\d\d\d\d"
        Me.txtEmailAddress.Size = New System.Drawing.Size(144, 20)
        Me.txtEmailAddress.TabIndex = 3
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(14, 69)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(70, 13)
        Me.LabelControl3.TabIndex = 2
        Me.LabelControl3.Text = "Email Address:"
        '
        'ckIsRegistered
        '
        Me.ckIsRegistered.Location = New System.Drawing.Point(141, 32)
        Me.ckIsRegistered.MenuManager = Me.RibbonControl
        Me.ckIsRegistered.Name = "ckIsRegistered"
        Me.ckIsRegistered.Properties.Caption = "Enabled"
        Me.ckIsRegistered.Properties.LookAndFeel.SkinName = "Metropolis"
        Me.ckIsRegistered.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.ckIsRegistered.Properties.ReadOnly = True
        Me.ckIsRegistered.Size = New System.Drawing.Size(75, 19)
        Me.ckIsRegistered.TabIndex = 1
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(14, 35)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(103, 13)
        Me.LabelControl4.TabIndex = 0
        Me.LabelControl4.Text = "Software Registered:"
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.LabelControl8)
        Me.GroupControl3.Controls.Add(Me.spTimeScale)
        Me.GroupControl3.Controls.Add(Me.LabelControl7)
        Me.GroupControl3.Controls.Add(Me.cboViewType)
        Me.GroupControl3.Controls.Add(Me.LabelControl6)
        Me.GroupControl3.Location = New System.Drawing.Point(0, 246)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(313, 106)
        Me.GroupControl3.TabIndex = 8
        Me.GroupControl3.Text = "Schedule Specific"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(247, 77)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(21, 13)
        Me.LabelControl8.TabIndex = 7
        Me.LabelControl8.Text = "mins"
        '
        'spTimeScale
        '
        Me.spTimeScale.EditValue = New Decimal(New Integer() {15, 0, 0, 0})
        Me.spTimeScale.Location = New System.Drawing.Point(143, 73)
        Me.spTimeScale.MenuManager = Me.RibbonControl
        Me.spTimeScale.Name = "spTimeScale"
        Me.spTimeScale.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.spTimeScale.Properties.LookAndFeel.SkinName = "Blue"
        Me.spTimeScale.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.spTimeScale.Properties.MaxValue = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.spTimeScale.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.spTimeScale.Size = New System.Drawing.Size(100, 20)
        Me.spTimeScale.TabIndex = 6
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(14, 76)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(92, 13)
        Me.LabelControl7.TabIndex = 5
        Me.LabelControl7.Text = "Default Time Scale:"
        '
        'cboViewType
        '
        Me.cboViewType.Location = New System.Drawing.Point(143, 34)
        Me.cboViewType.MenuManager = Me.RibbonControl
        Me.cboViewType.Name = "cboViewType"
        Me.cboViewType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboViewType.Properties.Items.AddRange(New Object() {"Day", "Month", "Week", "Work Week", "Timeline", "Gantt"})
        Me.cboViewType.Properties.LookAndFeel.SkinName = "Blue"
        Me.cboViewType.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cboViewType.Size = New System.Drawing.Size(144, 20)
        Me.cboViewType.TabIndex = 4
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(14, 37)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(64, 13)
        Me.LabelControl6.TabIndex = 3
        Me.LabelControl6.Text = "Default View:"
        '
        'GroupControl4
        '
        Me.GroupControl4.Controls.Add(Me.txtPassword)
        Me.GroupControl4.Controls.Add(Me.LabelControl10)
        Me.GroupControl4.Controls.Add(Me.LabelControl9)
        Me.GroupControl4.Controls.Add(Me.ckPasswordProtection)
        Me.GroupControl4.Location = New System.Drawing.Point(0, 358)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(621, 73)
        Me.GroupControl4.TabIndex = 11
        Me.GroupControl4.Text = "Password Protecting"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(372, 33)
        Me.txtPassword.MenuManager = Me.RibbonControl
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(234, 20)
        Me.txtPassword.TabIndex = 5
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(277, 36)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(89, 13)
        Me.LabelControl10.TabIndex = 4
        Me.LabelControl10.Text = "Enter A Password:"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(12, 36)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(102, 13)
        Me.LabelControl9.TabIndex = 3
        Me.LabelControl9.Text = "Password Protection:"
        '
        'ckPasswordProtection
        '
        Me.ckPasswordProtection.Location = New System.Drawing.Point(120, 34)
        Me.ckPasswordProtection.MenuManager = Me.RibbonControl
        Me.ckPasswordProtection.Name = "ckPasswordProtection"
        Me.ckPasswordProtection.Properties.Caption = "Enabled"
        Me.ckPasswordProtection.Properties.LookAndFeel.SkinName = "Blue"
        Me.ckPasswordProtection.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.ckPasswordProtection.Size = New System.Drawing.Size(75, 19)
        Me.ckPasswordProtection.TabIndex = 2
        Me.ckPasswordProtection.ToolTipTitle = "If you want to protect your schedule with a password check this box."
        '
        'ppLoading
        '
        Me.ppLoading.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ppLoading.Appearance.Options.UseBackColor = True
        Me.ppLoading.AppearanceCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.ppLoading.AppearanceCaption.Options.UseFont = True
        Me.ppLoading.AppearanceDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ppLoading.AppearanceDescription.Options.UseFont = True
        Me.ppLoading.Location = New System.Drawing.Point(14, 155)
        Me.ppLoading.LookAndFeel.SkinName = "Metropolis"
        Me.ppLoading.Name = "ppLoading"
        Me.ppLoading.Size = New System.Drawing.Size(168, 44)
        Me.ppLoading.TabIndex = 12
        Me.ppLoading.Text = "Loading...."
        Me.ppLoading.Visible = False
        '
        'frmOptions
        '
        Me.AllowFormGlass = DevExpress.Utils.DefaultBoolean.[False]
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(628, 468)
        Me.Controls.Add(Me.GroupControl4)
        Me.Controls.Add(Me.GroupControl3)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.RibbonControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmOptions"
        Me.Ribbon = Me.RibbonControl
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "XScheduler Options"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.txtMobileNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckEnableSMS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.txtActivationKey.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTrialKey.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmailAddress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckIsRegistered.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.GroupControl3.PerformLayout()
        CType(Me.spTimeScale.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboViewType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        Me.GroupControl4.PerformLayout()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckPasswordProtection.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ckEnableSMS As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents bbSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents txtMobileNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtEmailAddress As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ckIsRegistered As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTrialKey As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdActivate As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents cboViewType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents spTimeScale As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ckPasswordProtection As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtActivationKey As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ppLoading As DevExpress.XtraWaitForm.ProgressPanel
End Class
