<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearch))
        Me.txtKeywords = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdSearch = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.cboSearchFields = New DevExpress.XtraEditors.ComboBoxEdit()
        CType(Me.txtKeywords.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSearchFields.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtKeywords
        '
        Me.txtKeywords.Location = New System.Drawing.Point(12, 36)
        Me.txtKeywords.Name = "txtKeywords"
        Me.txtKeywords.Size = New System.Drawing.Size(439, 20)
        Me.txtKeywords.TabIndex = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(180, 13)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Enter Appointment Search Keywords:"
        '
        'cmdSearch
        '
        Me.cmdSearch.Location = New System.Drawing.Point(376, 66)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(75, 23)
        Me.cmdSearch.TabIndex = 2
        Me.cmdSearch.Text = "Search"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(12, 70)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(58, 13)
        Me.LabelControl2.TabIndex = 3
        Me.LabelControl2.Text = "Select Field:"
        '
        'cboSearchFields
        '
        Me.cboSearchFields.Location = New System.Drawing.Point(76, 67)
        Me.cboSearchFields.Name = "cboSearchFields"
        Me.cboSearchFields.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSearchFields.Properties.Items.AddRange(New Object() {"Subject", "Description"})
        Me.cboSearchFields.Properties.LookAndFeel.SkinName = "Metropolis"
        Me.cboSearchFields.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cboSearchFields.Size = New System.Drawing.Size(116, 20)
        Me.cboSearchFields.TabIndex = 4
        '
        'frmSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(463, 97)
        Me.Controls.Add(Me.cboSearchFields)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.txtKeywords)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmSearch"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Appointment Search"
        Me.TopMost = True
        CType(Me.txtKeywords.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSearchFields.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtKeywords As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdSearch As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboSearchFields As DevExpress.XtraEditors.ComboBoxEdit
End Class
