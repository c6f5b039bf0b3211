' Keeps an ordered list of Resource objects in CollectionBase's inner list and exposes it as an
' IBindingList so bound controls hear of changes. Inserts and removals reach the CollectionBase
' completion hooks, which raise ListChanged through OnListChanged, while Clear sends one Reset.
' Editing, adding and removing are allowed, but sorting, searching and indexes throw
' NotSupportedException.
Imports System.ComponentModel
Imports System.xml

<Serializable()> _
Public Class ResourceCollection
	Inherits CollectionBase
	Implements IBindingList

	Default Public ReadOnly Property Item(ByVal idx As Integer) As Resource
		Get
			' The cast throws InvalidCastException if a non-Resource object is in the inner list.
			Return CType(List(idx), Resource)
		End Get
	End Property

	Public Sub Add(ByVal res As Resource)
		' Adding through List rather than InnerList makes CollectionBase call OnInsertComplete,
		' which raises ItemAdded.
		List.Add(res)
	End Sub

	''' <summary>
	''' Shadows replaces the base Clear only for calls made through a ResourceCollection reference;
	''' a single Reset with index -1 is sent because emptying the list raises no per-item events.
	''' </summary>
	Public Shadows Sub Clear()
		MyBase.Clear()
		OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))
	End Sub

	Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
		' The index is where the item sat before removal, so removing the third item reports
		' ItemDeleted at 2.
		OnListChanged(New ListChangedEventArgs(ListChangedType.ItemDeleted, index))
	End Sub

	Protected Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
		OnListChanged(New ListChangedEventArgs(ListChangedType.ItemAdded, index))
	End Sub

	''' <summary>
	''' Holds the subscribers; ListChanged only forwards AddHandler and RemoveHandler here.
	''' </summary>
	Private Event listChangedHandler As ListChangedEventHandler

	Public Custom Event ListChanged As ListChangedEventHandler Implements IBindingList.ListChanged
		AddHandler(ByVal value As ListChangedEventHandler)
			AddHandler listChangedHandler, value
		End AddHandler
		RemoveHandler(ByVal value As ListChangedEventHandler)
			RemoveHandler listChangedHandler, value
		End RemoveHandler
		RaiseEvent(ByVal sender As Object, ByVal e As ListChangedEventArgs)
		End RaiseEvent
	End Event

	''' <summary>
	''' With no subscribers, RaiseEvent does nothing.
	''' </summary>
	Public Sub OnListChanged(args As ListChangedEventArgs)
		RaiseEvent listChangedHandler(Me, args)
	End Sub


	Public ReadOnly Property AllowEdit As Boolean Implements IBindingList.AllowEdit
		Get
			Return True
		End Get
	End Property
	Public ReadOnly Property AllowNew As Boolean Implements IBindingList.AllowNew
		Get
			Return True
		End Get
	End Property
	Public ReadOnly Property AllowRemove As Boolean Implements IBindingList.AllowRemove
		Get
			Return True
		End Get
	End Property
	Public ReadOnly Property IsSorted As Boolean Implements IBindingList.IsSorted
		Get
			Return False
		End Get
	End Property
	Public ReadOnly Property SortDirection As ListSortDirection Implements IBindingList.SortDirection
		Get
			Throw New NotSupportedException
		End Get
	End Property
	Public ReadOnly Property SortProperty As PropertyDescriptor Implements IBindingList.SortProperty
		Get
			Throw New NotSupportedException
		End Get
	End Property

	Public ReadOnly Property SupportsChangeNotification As Boolean Implements IBindingList.SupportsChangeNotification
		Get
			Return True
		End Get
	End Property
	Public ReadOnly Property SupportsSearching As Boolean Implements IBindingList.SupportsSearching
		Get
			Return False
		End Get
	End Property
	Public ReadOnly Property SupportsSorting As Boolean Implements IBindingList.SupportsSorting
		Get
			Return False
		End Get
	End Property
	Public Function AddNew() As Object Implements IBindingList.AddNew
		' Going through Add means subscribers get ItemAdded before the new Resource is returned
		' for editing.
		Dim res As New Resource
		Add(res)
		Return res
	End Function

	Public Sub AddIndex(pd As PropertyDescriptor) Implements IBindingList.AddIndex
		Throw New NotSupportedException
	End Sub
	Public Sub ApplySort(pd As PropertyDescriptor, dir As ListSortDirection) Implements IBindingList.ApplySort
		Throw New NotSupportedException
	End Sub
	Public Function Find([property] As PropertyDescriptor, key As Object) As Integer Implements IBindingList.Find
		Throw New NotSupportedException
	End Function
	Public Sub RemoveIndex(pd As PropertyDescriptor) Implements IBindingList.RemoveIndex
		Throw New NotSupportedException
	End Sub
	Public Sub RemoveSort() Implements IBindingList.RemoveSort
		Throw New NotSupportedException
	End Sub


End Class
