' Stand-in for DevExpress XtraEditors, XtraTab, XtraWaitForm, LookAndFeel, Utils and skins:
' plain Windows Forms controls carrying the members that the program's forms use. Look-and-feel,
' skins, appearance and tooltips are kept values; nothing extra is drawn.

Namespace DevExpress.Utils
    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseBackColor As Boolean
    End Class

    Public Class AppearanceObject
        Public Property Font As Font
        Public Property BackColor As Color
        Public ReadOnly Property Options As New AppearanceOptions
    End Class

    Public Class ToolTipItem
        Public Property Text As String
        Public Property LeftIndent As Integer
    End Class

    Public Class ToolTipTitleItem
        Inherits ToolTipItem
    End Class

    Public Class SuperToolTip
        Public ReadOnly Property Items As New List(Of ToolTipItem)
    End Class

    Public Class ToolTipController
        Public Property Rounded As Boolean
    End Class

    Public Class DefaultToolTipController
        Inherits Component
        Public ReadOnly Property DefaultController As New ToolTipController

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub SetAllowHtmlText(control As Control, value As DefaultBoolean)
        End Sub
    End Class
End Namespace

Namespace DevExpress.LookAndFeel
    Public Class UserLookAndFeel
        Public Property SkinName As String
        Public Property UseDefaultLookAndFeel As Boolean = True
        Public Property ParentLookAndFeel As UserLookAndFeel
    End Class

    Public Class DefaultLookAndFeel
        Inherits Component
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
    End Class
End Namespace

Namespace DevExpress.UserSkins
    Public NotInheritable Class BonusSkins
        ''' <summary>Skins are not drawn by the stand-in; registering them does nothing.</summary>
        Public Shared Sub Register()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType
        None
        RegEx
    End Enum

    Public Enum AutoCompleteType
        [Default]
        None
    End Enum

    Public Class MaskProperties
        Public Property EditMask As String
        Public Property MaskType As MaskType
        Public Property ShowPlaceHolders As Boolean = True
        Public Property AutoComplete As AutoCompleteType
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum ButtonPredefines
        Ellipsis
        Combo
    End Enum

    Public Class EditorButton
        Public Property Kind As ButtonPredefines

        Public Sub New()
            Kind = ButtonPredefines.Ellipsis
        End Sub

        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
    End Class

    Public Class EditorButtonCollection
        Inherits List(Of EditorButton)
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As EditorButton

        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub
    End Class

    Public Delegate Sub ButtonPressedEventHandler(sender As Object, e As ButtonPressedEventArgs)

    Public Class CustomDisplayTextEventArgs
        Inherits EventArgs
        Public ReadOnly Property Value As Object
        Public Property DisplayText As String

        Public Sub New(value As Object, displayText As String)
            Me.Value = value
            Me.DisplayText = displayText
        End Sub
    End Class

    Public Delegate Sub CustomDisplayTextEventHandler(sender As Object, e As CustomDisplayTextEventArgs)
End Namespace

Namespace DevExpress.XtraEditors.Repository
    ''' <summary>Editor settings; changes reach the owning control through Changed.</summary>
    Public Class RepositoryItem
        Implements ISupportInitialize

        Friend Event Changed As EventHandler
        Private _readOnly As Boolean
        Private _passwordChar As Char
        Private _caption As String
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel
        Public ReadOnly Property Appearance As New Utils.AppearanceObject
        ''' <summary>
        ''' Mask settings are only stored, and no control here limits typing to EditMask, unlike
        ''' DevExpress editors, which enforce the mask.
        ''' </summary>
        Public ReadOnly Property Mask As New Mask.MaskProperties
        Public ReadOnly Property Buttons As New Controls.EditorButtonCollection
        Public Property NullText As String

        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property PasswordChar As Char
            Get
                Return _passwordChar
            End Get
            Set(value As Char)
                _passwordChar = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItem
        Friend Owner As ComboBox

        Public ReadOnly Property Items As ComboBox.ObjectCollection
            Get
                Return Owner.Items
            End Get
        End Property
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItem
        Private _min As Decimal = 0D
        Private _max As Decimal = 100D

        Public Property MinValue As Decimal
            Get
                Return _min
            End Get
            Set(value As Decimal)
                _min = value
                OnChanged()
            End Set
        End Property

        Public Property MaxValue As Decimal
            Get
                Return _max
            End Get
            Set(value As Decimal)
                _max = value
                OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItem
        Public ReadOnly Property VistaTimeProperties As New RepositoryItem
    End Class

    Public Class RepositoryItemProgressBar
        Inherits RepositoryItem
        Public Property Maximum As Integer = 100
        Public Property PercentView As Boolean = True
        Public Property ShowTitle As Boolean
        Public Property [Step] As Integer = 10
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    Public Class XtraForm
        Inherits Form
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel
    End Class

    Public NotInheritable Class XtraMessageBox
        ''' <summary>A real modal message box; returns the button pressed.</summary>
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function
    End Class

    Public Class TextEdit
        Inherits TextBox
        Public Property MenuManager As Object
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel
        Private ReadOnly _properties As Repository.RepositoryItem

        Public Sub New()
            Me.New(New Repository.RepositoryItem)
        End Sub

        Protected Sub New(properties As Repository.RepositoryItem)
            _properties = properties
            AddHandler _properties.Changed, Sub(s, e) ApplyProperties()
        End Sub

        Public ReadOnly Property Properties As Repository.RepositoryItem
            Get
                Return _properties
            End Get
        End Property

        Public Overridable Property EditValue As Object
            Get
                Return Text
            End Get
            Set(value As Object)
                Text = If(value Is Nothing, "", value.ToString())
            End Set
        End Property

        Private Sub ApplyProperties()
            MyBase.ReadOnly = _properties.ReadOnly
            MyBase.PasswordChar = _properties.PasswordChar
        End Sub
    End Class

    ''' <summary>A text box with one button at its right; pressing it raises ButtonClick.</summary>
    Public Class ButtonEdit
        Inherits TextEdit
        Public Event ButtonClick As Controls.ButtonPressedEventHandler
        Private ReadOnly _button As New Button With {.Text = "...", .Dock = DockStyle.Right, .Width = 22}

        Public Sub New()
            Controls.Add(_button)
            AddHandler _button.Click, Sub(s, e) PerformButtonClick()
        End Sub

        Public Sub PerformButtonClick()
            ' Only the first entry of Buttons is reported, or a new Ellipsis button when the list
            ' is empty. DevExpress shows a button for each entry in Buttons and reports the one
            ' that was pressed.
            Dim b As Controls.EditorButton = If(Properties.Buttons.Count > 0, Properties.Buttons(0), New Controls.EditorButton)
            RaiseEvent ButtonClick(Me, New Controls.ButtonPressedEventArgs(b))
        End Sub
    End Class

    ''' <summary>EditValue is a Date, or Nothing while the text is not a date.</summary>
    Public Class DateEdit
        Inherits TextEdit

        Public Sub New()
            MyBase.New(New Repository.RepositoryItemDateEdit)
        End Sub

        Public Shadows ReadOnly Property Properties As Repository.RepositoryItemDateEdit
            Get
                Return CType(MyBase.Properties, Repository.RepositoryItemDateEdit)
            End Get
        End Property

        Public Overrides Property EditValue As Object
            Get
                Dim d As Date
                If Date.TryParse(Text, d) Then Return d
                Return Nothing
            End Get
            Set(value As Object)
                ' Only the short date is written to the text, so a time of day set through
                ' EditValue is gone on the next read. DevExpress keeps the full date and time in
                ' EditValue and also offers a drop-down calendar, which this stub lacks.
                Text = If(value Is Nothing, "", CDate(value).ToShortDateString())
            End Set
        End Property
    End Class

    Public Class ComboBoxEdit
        Inherits ComboBox
        Public Property MenuManager As Object
        Public ReadOnly Property Properties As New Repository.RepositoryItemComboBox

        Public Sub New()
            Properties.Owner = Me
            ' The list is pick-only here. A DevExpress ComboBoxEdit, by default, also lets the
            ' user type text that is not in Items.
            DropDownStyle = ComboBoxStyle.DropDownList
        End Sub
    End Class

    Public Class SpinEdit
        Inherits NumericUpDown
        Public Property MenuManager As Object
        Public ReadOnly Property Properties As New Repository.RepositoryItemSpinEdit

        Public Sub New()
            AddHandler Properties.Changed, Sub(s, e)
                                               Minimum = Properties.MinValue
                                               Maximum = Properties.MaxValue
                                           End Sub
            ' Until MinValue or MaxValue is set, the range runs from NumericUpDown's own Minimum
            ' of 0 up to Decimal.MaxValue, so negative values are refused, though Properties
            ' reports 0 and 100. In DevExpress, MinValue and MaxValue both at their default of 0
            ' mean no limits at all.
            Maximum = Decimal.MaxValue
        End Sub

        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(v As Object)
                Value = Math.Min(Maximum, Math.Max(Minimum, CDec(v)))
            End Set
        End Property
    End Class

    Public Class CheckEdit
        Inherits CheckBox
        Public Property MenuManager As Object
        Public Property ToolTipTitle As String
        Public ReadOnly Property Properties As New Repository.RepositoryItem

        Public Sub New()
            AddHandler Properties.Changed, Sub(s, e)
                                               Text = Properties.Caption
                                               AutoCheck = Not Properties.ReadOnly
                                           End Sub
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel
        Public ReadOnly Property Appearance As New Utils.AppearanceObject
    End Class

    Public Class LabelControl
        Inherits Label
        Public ReadOnly Property Appearance As New Utils.AppearanceObject

        Protected Overrides Sub OnCreateControl()
            ' Appearance.Font is applied only once, when the control is created, so a later change
            ' to it is not shown, unlike DevExpress.
            If Appearance.Font IsNot Nothing Then Font = Appearance.Font
            MyBase.OnCreateControl()
        End Sub
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A bar showing EditValue of Properties.Maximum with the text CustomDisplayText gives.</summary>
    Public Class ProgressBarControl
        Inherits Control
        Public Event CustomDisplayText As Controls.CustomDisplayTextEventHandler
        Public ReadOnly Property Properties As New Repository.RepositoryItemProgressBar
        Private _value As Object

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Public Property EditValue As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                _value = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The text drawn on the bar, as CustomDisplayText leaves it.</summary>
        Public Function GetDisplayText() As String
            ' PercentView is ignored: the raw value's text is shown with no percent sign.
            ' DevExpress shows the value as a percentage when PercentView is True.
            Dim text As String = If(_value Is Nothing, Properties.NullText, _value.ToString())
            Dim e As New Controls.CustomDisplayTextEventArgs(_value, text)
            RaiseEvent CustomDisplayText(Me, e)
            Return e.DisplayText
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(SystemColors.Control)
            Dim v As Double = 0
            If _value IsNot Nothing AndAlso IsNumeric(_value) AndAlso Properties.Maximum > 0 Then
                v = Math.Min(1.0, Math.Max(0.0, CDbl(_value) / Properties.Maximum))
            End If
            g.FillRectangle(Brushes.LightSteelBlue, 0, 0, CInt((Width - 1) * v), Height - 1)
            g.DrawRectangle(Pens.Gray, 0, 0, Width - 1, Height - 1)
            ' The text is drawn whatever ShowTitle holds, while DevExpress draws it only when
            ' ShowTitle is True.
            Dim text As String = GetDisplayText()
            Dim f As Font = If(Properties.Appearance.Font, Font)
            TextRenderer.DrawText(g, text, f, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraWaitForm
    ''' <summary>A visible "Loading" panel: the caption text on a plain panel.</summary>
    Public Class ProgressPanel
        Inherits Label
        Public ReadOnly Property Appearance As New Utils.AppearanceObject
        Public ReadOnly Property AppearanceCaption As New Utils.AppearanceObject
        Public ReadOnly Property AppearanceDescription As New Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel

        ''' <summary>
        ''' No animated wait indicator is drawn, unlike the DevExpress ProgressPanel.
        ''' </summary>
        Public Sub New()
            TextAlign = ContentAlignment.MiddleCenter
            BorderStyle = BorderStyle.FixedSingle
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraTab
    Public Class XtraTabPage
        Inherits TabPage
        Public Property PageEnabled As Boolean = True
    End Class

    ''' <summary>Tabs whose disabled pages (PageEnabled False) cannot be chosen by the user.</summary>
    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                SelectedTab = value
            End Set
        End Property

        Protected Overrides Sub OnSelecting(e As TabControlCancelEventArgs)
            Dim page As XtraTabPage = TryCast(e.TabPage, XtraTabPage)
            If page IsNot Nothing AndAlso Not page.PageEnabled AndAlso e.Action = TabControlAction.Selecting AndAlso Focused Then
                e.Cancel = True
            End If
            MyBase.OnSelecting(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraSpellChecker
    Public Class SpellCheckerDictionaryBase
        Public ReadOnly Property Culture As Globalization.CultureInfo

        Protected Sub New(culture As Globalization.CultureInfo)
            Me.Culture = culture
        End Sub
    End Class

    Public Class SpellCheckerOpenOfficeDictionary
        Inherits SpellCheckerDictionaryBase
        Public ReadOnly Property DictionaryPath As String
        Public ReadOnly Property GrammarPath As String

        Public Sub New(dictionaryPath As String, grammarPath As String, culture As Globalization.CultureInfo)
            MyBase.New(culture)
            Me.DictionaryPath = dictionaryPath
            Me.GrammarPath = grammarPath
        End Sub
    End Class

    Public Class SpellCheckerCustomDictionary
        Inherits SpellCheckerDictionaryBase
        Public ReadOnly Property DictionaryPath As String

        Public Sub New(dictionaryPath As String, culture As Globalization.CultureInfo)
            MyBase.New(culture)
            Me.DictionaryPath = dictionaryPath
        End Sub
    End Class

    ''' <summary>Keeps the dictionaries added; nothing else asks them.</summary>
    Public Class SharedDictionaryStorage
        Inherits Component
        Public ReadOnly Property Dictionaries As New List(Of SpellCheckerDictionaryBase)

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
    End Class
End Namespace
