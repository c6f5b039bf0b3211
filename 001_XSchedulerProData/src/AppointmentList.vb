' Holds Appointment objects in a CollectionBase list that data-binding consumers can use through
' IBindingList, reporting adds, removals and clears via the ListChanged event. Inserts and
' removals made through the inner List reach the OnInsertComplete and OnRemoveComplete hooks,
' which raise ItemAdded and ItemDeleted with the affected index. Save and Load turn the whole list
' into an XML string and back through XmlUtils. Sorting, searching and indexes are not supported.
Imports System.ComponentModel
Imports System.Xml.Serialization

<System.Serializable()> _
Public Class AppointmentList
    Inherits System.Collections.CollectionBase
    Implements IBindingList


    ''' <summary>
    ''' Casts the stored element back to Appointment; an index outside 0 to Count-1 throws from the
    ''' underlying list.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal idx As Integer) As Appointment
        Get
            Return CType(List(idx), Appointment)
        End Get
    End Property


#Region "Appointment List management functions"
    ''' <summary>
    ''' CollectionBase.Clear does not call OnRemoveComplete for each element, so a single Reset
    ''' notification with index -1 is raised explicitly afterwards.
    ''' </summary>
    Public Overloads Sub Clear()
        MyBase.Clear()
        OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))
    End Sub

    Public Sub Add(ByVal appointment As Appointment)
        ' Going through List rather than InnerList makes the insert hooks run, so listeners
        ' receive ItemAdded.
        List.Add(appointment)
    End Sub

    Function IndexOf(ByVal appointment As Appointment) As Integer
        Return List.IndexOf(appointment)
    End Function
#End Region


#Region "IBindingList Interface Members"

    ''' <summary>
    ''' Called by binding consumers to create a row; the new appointment gets a reference to this
    ''' list, and adding it raises ItemAdded.
    ''' </summary>
    Public Function AddNew() As Object Implements IBindingList.AddNew
        Dim a As New Appointment(Me)
        List.Add(a)
        Return a
    End Function

    Public ReadOnly Property AllowEdit() As Boolean Implements System.ComponentModel.IBindingList.AllowEdit
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property AllowNew() As Boolean Implements System.ComponentModel.IBindingList.AllowNew
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property AllowRemove() As Boolean Implements System.ComponentModel.IBindingList.AllowRemove
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Only structural changes are reported here; editing an Appointment's properties raises no
    ''' ItemChanged.
    ''' </summary>
    Public Event ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Implements System.ComponentModel.IBindingList.ListChanged

    Public Sub OnListChanged(ByVal args As ListChangedEventArgs)
        RaiseEvent ListChanged(Me, args)
    End Sub

    Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
        OnListChanged(New ListChangedEventArgs(ListChangedType.ItemDeleted, index))
    End Sub

    Protected Overloads Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
        OnListChanged(New ListChangedEventArgs(ListChangedType.ItemAdded, index))
    End Sub

    Public Sub AddIndex(ByVal pd As System.ComponentModel.PropertyDescriptor) Implements System.ComponentModel.IBindingList.AddIndex
        Throw New System.NotSupportedException()
    End Sub

    ''' <summary>
    ''' SupportsSorting and SupportsSearching return False, so consumers are told not to call these
    ''' throwing members.
    ''' </summary>
    Public Sub ApplySort(ByVal pd As System.ComponentModel.PropertyDescriptor, ByVal dir As System.ComponentModel.ListSortDirection) Implements System.ComponentModel.IBindingList.ApplySort
        Throw New System.NotSupportedException()
    End Sub

    Public Function Find(ByVal [property] As System.ComponentModel.PropertyDescriptor, ByVal key As Object) As Integer Implements System.ComponentModel.IBindingList.Find
        Throw New System.NotSupportedException()
    End Function

    Public ReadOnly Property IsSorted() As Boolean Implements System.ComponentModel.IBindingList.IsSorted
        Get
            Return False
        End Get
    End Property

    Public Sub RemoveIndex(ByVal pd As System.ComponentModel.PropertyDescriptor) Implements System.ComponentModel.IBindingList.RemoveIndex
        Throw New System.NotSupportedException()
    End Sub

    Public Sub RemoveSort() Implements System.ComponentModel.IBindingList.RemoveSort
        Throw New System.NotSupportedException()
    End Sub

    Public ReadOnly Property SortDirection() As System.ComponentModel.ListSortDirection Implements System.ComponentModel.IBindingList.SortDirection
        Get
            Throw New System.NotSupportedException()
        End Get
    End Property

    Public ReadOnly Property SortProperty() As System.ComponentModel.PropertyDescriptor Implements System.ComponentModel.IBindingList.SortProperty
        Get
            Throw New System.NotSupportedException()
        End Get
    End Property

    Public ReadOnly Property SupportsChangeNotification() As Boolean Implements System.ComponentModel.IBindingList.SupportsChangeNotification
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property SupportsSearching() As Boolean Implements System.ComponentModel.IBindingList.SupportsSearching
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property SupportsSorting() As Boolean Implements System.ComponentModel.IBindingList.SupportsSorting
        Get
            Return False
        End Get
    End Property

#End Region


    Public Function Save() As String

        ' An empty list is never serialized; both an empty list and an empty serializer result
        ' yield String.Empty.
        If Me.Count >= 1 Then
            Dim ret As String = XmlUtils.SerializeXml(Me)
            If Not ret = String.Empty Then
                Return ret
            Else
                Return String.Empty
            End If
        End If

        Return String.Empty
    End Function

    Public Function Load(ByVal serialized As String) As Object

        ' An empty input string leaves the list untouched.
        If Not serialized = String.Empty Then
            Dim t As AppointmentList = XmlUtils.DeserializeXml(Of AppointmentList)(serialized)

            ' Existing appointments are replaced only when the deserialized list has at least one
            ' item; Clear raises Reset, then each Add raises ItemAdded.
            If t.Count >= 1 Then
                Me.Clear()
                For Each item As Object In t
                    Me.Add(CType(item, Appointment))
                Next
            End If

        End If

        ' The result is always Nothing; the loaded data is in this list, not in the return value.
        Return Nothing

    End Function

End Class
