' Stand-in for DevExpress XtraBars and its Ribbon: the ribbon shows its pages, groups and item
' links as plain tool-strip buttons; a BarSubItem opens its links as a menu; a click raises the
' item's ItemClick. Glyphs and tooltips are kept values, not drawn.

Namespace DevExpress.XtraBars
    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As BarItem

        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
    End Class

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    Public Class BarItem
        Inherits Component
        Public Event ItemClick As ItemClickEventHandler
        Private _caption As String = ""
        Public Property Id As Integer
        Public Property Name As String
        Public Property Glyph As Image
        Public Property LargeGlyph As Image
        Public Property GroupIndex As Integer
        Public Property Description As String
        Public Property SuperTip As Utils.SuperToolTip
        ''' <summary>
        ''' Enabled is only stored here: the button that EndInit makes for the item stays clickable,
        ''' unlike DevExpress, where a disabled item cannot be clicked.
        ''' </summary>
        Public Property Enabled As Boolean = True

        Public Overridable Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
            End Set
        End Property

        ''' <summary>Acts as a click on the item: raises ItemClick.</summary>
        Public Overridable Sub PerformClick()
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me))
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    Public Class BarButtonGroup
        Inherits BarItem
    End Class

    Public Class LinkPersistInfo
        Public ReadOnly Property Item As BarItem

        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
    End Class

    Public Class BarSubItem
        Inherits BarItem
        Public ReadOnly Property LinksPersistInfo As New List(Of LinkPersistInfo)
    End Class
End Namespace

Namespace DevExpress.XtraBars.Ribbon
    Public Class RibbonPageGroup
        Public Property Name As String
        Public Property Text As String
        Public ReadOnly Property ItemLinks As New List(Of BarItem)
    End Class

    Public Class RibbonPage
        Public Property Name As String
        Public Property Text As String
        Public ReadOnly Property Groups As New List(Of RibbonPageGroup)
    End Class

    Public Class RibbonStatusBar
        Inherits StatusStrip
        Public Property Ribbon As RibbonControl
    End Class

    ''' <summary>Tool strips across the top of the form, one per page group, a button per item link.</summary>
    Public Class RibbonControl
        Inherits Panel
        Implements ISupportInitialize

        Public Property ApplicationIcon As Image
        Public ReadOnly Property ExpandCollapseItem As New BarButtonItem
        Public ReadOnly Property Items As New List(Of BarItem)
        Public ReadOnly Property Pages As New List(Of RibbonPage)
        Public Property MaxItemId As Integer
        Public Property StatusBar As RibbonStatusBar
        Public Property ToolTipController As Utils.ToolTipController

        Public Sub New()
            Dock = DockStyle.Top
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>Lays the pages' groups and links out as buttons.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Controls.Clear()
            Dim total As Integer = 0
            ' The groups of every page are stacked at once, one strip per group, unlike the
            ' DevExpress ribbon, which shows the groups of one page at a time under page tabs.
            For Each page As RibbonPage In Pages
                Dim label As String = page.Text
                For Each group As RibbonPageGroup In page.Groups
                    Dim strip As New ToolStrip With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden}
                    If Not String.IsNullOrEmpty(label) Then
                        strip.Items.Add(New ToolStripLabel(label & ":") With {.Font = New Font(strip.Font, FontStyle.Bold)})
                        label = Nothing
                    End If
                    For Each item As BarItem In group.ItemLinks
                        strip.Items.Add(MakeButton(item))
                    Next
                    Controls.Add(strip)
                    strip.BringToFront()
                    total += strip.PreferredSize.Height
                Next
            Next
            Height = total
        End Sub

        Private Function MakeButton(item As BarItem) As ToolStripItem
            Dim subItem As BarSubItem = TryCast(item, BarSubItem)
            If subItem IsNot Nothing Then
                Dim drop As New ToolStripDropDownButton(subItem.Caption) With {.Name = subItem.Name}
                For Each link As LinkPersistInfo In subItem.LinksPersistInfo
                    Dim target As BarItem = link.Item
                    drop.DropDownItems.Add(New ToolStripMenuItem(target.Caption, Nothing, Sub(s, e) target.PerformClick()) With {.Name = target.Name})
                Next
                Return drop
            End If
            ' Glyph and LargeGlyph are not drawn: the button shows only the caption, unlike
            ' DevExpress, which draws the item's image.
            Return New ToolStripButton(item.Caption, Nothing, Sub(s, e) item.PerformClick()) With {.Name = item.Name, .DisplayStyle = ToolStripItemDisplayStyle.Text}
        End Function
    End Class

    Public Class RibbonForm
        Inherits XtraEditors.XtraForm
        Public Property Ribbon As RibbonControl
        Public Property StatusBar As RibbonStatusBar
        Public Property AllowFormGlass As Utils.DefaultBoolean = Utils.DefaultBoolean.Default
    End Class
End Namespace
