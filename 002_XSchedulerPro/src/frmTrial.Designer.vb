<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrial
    Inherits DevExpress.XtraEditors.XtraForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTrial))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdPurchase = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.pgDaysLeft = New DevExpress.XtraEditors.ProgressBarControl()
        Me.ppLoading = New DevExpress.XtraWaitForm.ProgressPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtActivation = New DevExpress.XtraEditors.TextEdit()
        Me.txtTrialKey = New DevExpress.XtraEditors.TextEdit()
        Me.cmdActivate = New DevExpress.XtraEditors.SimpleButton()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.xtbStartTrial = New DevExpress.XtraTab.XtraTabPage()
        Me.cmdGetStarted = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtEmailAddress = New DevExpress.XtraEditors.TextEdit()
        Me.xtbActivation = New DevExpress.XtraTab.XtraTabPage()
        CType(Me.pgDaysLeft.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtActivation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTrialKey.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.xtbStartTrial.SuspendLayout()
        CType(Me.txtEmailAddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtbActivation.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(8, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(379, 110)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'cmdPurchase
        '
        Me.cmdPurchase.Location = New System.Drawing.Point(185, 271)
        Me.cmdPurchase.LookAndFeel.SkinName = "Metropolis"
        Me.cmdPurchase.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdPurchase.Name = "cmdPurchase"
        Me.cmdPurchase.Size = New System.Drawing.Size(94, 38)
        Me.cmdPurchase.TabIndex = 7
        Me.cmdPurchase.Text = "Purchase"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(285, 271)
        Me.cmdClose.LookAndFeel.SkinName = "Metropolis"
        Me.cmdClose.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(90, 38)
        Me.cmdClose.TabIndex = 8
        Me.cmdClose.Text = "Close"
        '
        'pgDaysLeft
        '
        Me.pgDaysLeft.EditValue = "0"
        Me.pgDaysLeft.Location = New System.Drawing.Point(11, 88)
        Me.pgDaysLeft.Name = "pgDaysLeft"
        Me.pgDaysLeft.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.pgDaysLeft.Properties.LookAndFeel.SkinName = "Metropolis"
        Me.pgDaysLeft.Properties.Maximum = 15
        Me.pgDaysLeft.Properties.NullText = "Trial Expired"
        Me.pgDaysLeft.Properties.PercentView = False
        Me.pgDaysLeft.Properties.ShowTitle = True
        Me.pgDaysLeft.Properties.Step = 1
        Me.pgDaysLeft.Size = New System.Drawing.Size(363, 40)
        Me.pgDaysLeft.TabIndex = 9
        '
        'ppLoading
        '
        Me.ppLoading.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ppLoading.Appearance.Options.UseBackColor = True
        Me.ppLoading.AppearanceCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.ppLoading.AppearanceCaption.Options.UseFont = True
        Me.ppLoading.AppearanceDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ppLoading.AppearanceDescription.Options.UseFont = True
        Me.ppLoading.Location = New System.Drawing.Point(11, 265)
        Me.ppLoading.LookAndFeel.SkinName = "Metropolis"
        Me.ppLoading.Name = "ppLoading"
        Me.ppLoading.Size = New System.Drawing.Size(168, 55)
        Me.ppLoading.TabIndex = 11
        Me.ppLoading.Text = "Loading...."
        Me.ppLoading.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(8, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Trial Key:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(8, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Activation Key:"
        '
        'txtActivation
        '
        Me.txtActivation.Location = New System.Drawing.Point(106, 41)
        Me.txtActivation.Name = "txtActivation"
        Me.txtActivation.Size = New System.Drawing.Size(237, 20)
        Me.txtActivation.TabIndex = 14
        '
        'txtTrialKey
        '
        Me.txtTrialKey.Location = New System.Drawing.Point(107, 7)
        Me.txtTrialKey.Name = "txtTrialKey"
        Me.txtTrialKey.Size = New System.Drawing.Size(236, 20)
        Me.txtTrialKey.TabIndex = 15
        '
        'cmdActivate
        '
        Me.cmdActivate.Location = New System.Drawing.Point(242, 67)
        Me.cmdActivate.LookAndFeel.SkinName = "Metropolis"
        Me.cmdActivate.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdActivate.Name = "cmdActivate"
        Me.cmdActivate.Size = New System.Drawing.Size(101, 23)
        Me.cmdActivate.TabIndex = 16
        Me.cmdActivate.Text = "Activate"
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Location = New System.Drawing.Point(12, 137)
        Me.XtraTabControl1.LookAndFeel.SkinName = "Metropolis"
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.xtbStartTrial
        Me.XtraTabControl1.Size = New System.Drawing.Size(363, 125)
        Me.XtraTabControl1.TabIndex = 17
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtbStartTrial, Me.xtbActivation})
        '
        'xtbStartTrial
        '
        Me.xtbStartTrial.Controls.Add(Me.cmdGetStarted)
        Me.xtbStartTrial.Controls.Add(Me.LabelControl1)
        Me.xtbStartTrial.Controls.Add(Me.txtEmailAddress)
        Me.xtbStartTrial.Name = "xtbStartTrial"
        Me.xtbStartTrial.Size = New System.Drawing.Size(357, 97)
        Me.xtbStartTrial.Text = "Trial Setup"
        '
        'cmdGetStarted
        '
        Me.cmdGetStarted.Location = New System.Drawing.Point(206, 51)
        Me.cmdGetStarted.LookAndFeel.SkinName = "Metropolis"
        Me.cmdGetStarted.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdGetStarted.Name = "cmdGetStarted"
        Me.cmdGetStarted.Size = New System.Drawing.Size(142, 34)
        Me.cmdGetStarted.TabIndex = 8
        Me.cmdGetStarted.Text = "Start Trial"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelControl1.Location = New System.Drawing.Point(15, 21)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(88, 14)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Email Address:"
        '
        'txtEmailAddress
        '
        Me.txtEmailAddress.Location = New System.Drawing.Point(109, 19)
        Me.txtEmailAddress.Name = "txtEmailAddress"
        Me.txtEmailAddress.Properties.Mask.EditMask = "[a-z0-9._%-]+@[a-z0-9.-]+\.[a-z]{2,4}"
        Me.txtEmailAddress.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtEmailAddress.Properties.Mask.ShowPlaceHolders = False
        Me.txtEmailAddress.Size = New System.Drawing.Size(239, 20)
        Me.txtEmailAddress.TabIndex = 0
        '
        'xtbActivation
        '
        Me.xtbActivation.Controls.Add(Me.txtTrialKey)
        Me.xtbActivation.Controls.Add(Me.cmdActivate)
        Me.xtbActivation.Controls.Add(Me.Label2)
        Me.xtbActivation.Controls.Add(Me.Label3)
        Me.xtbActivation.Controls.Add(Me.txtActivation)
        Me.xtbActivation.Name = "xtbActivation"
        Me.xtbActivation.Size = New System.Drawing.Size(357, 97)
        Me.xtbActivation.Text = "Activation"
        '
        'frmTrial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(387, 321)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.ppLoading)
        Me.Controls.Add(Me.pgDaysLeft)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdPurchase)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTrial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XSxheduler Pro Trial"
        Me.TopMost = True
        CType(Me.pgDaysLeft.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtActivation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTrialKey.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.xtbStartTrial.ResumeLayout(False)
        Me.xtbStartTrial.PerformLayout()
        CType(Me.txtEmailAddress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtbActivation.ResumeLayout(False)
        Me.xtbActivation.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdPurchase As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pgDaysLeft As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents ppLoading As DevExpress.XtraWaitForm.ProgressPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtActivation As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTrialKey As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdActivate As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtbStartTrial As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents cmdGetStarted As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtEmailAddress As DevExpress.XtraEditors.TextEdit
    Friend WithEvents xtbActivation As DevExpress.XtraTab.XtraTabPage
End Class
