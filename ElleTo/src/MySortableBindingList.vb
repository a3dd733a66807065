Imports System.ComponentModel

''' <summary>
''' A BindingList the grids bound to it can sort by a column (header click or DataGridView.Sort),
''' comparing the column's property with PCompare.
''' </summary>
Public Class MySortableBindingList(Of T)
    Inherits BindingList(Of T)

    Private m_Sorted As Boolean
    Private m_SortDirection As ListSortDirection
    Private m_SortProperty As PropertyDescriptor

    Protected Overrides ReadOnly Property SupportsSortingCore As Boolean
        Get
            Return True
        End Get
    End Property

    Protected Overrides ReadOnly Property IsSortedCore As Boolean
        Get
            Return m_Sorted
        End Get
    End Property

    Protected Overrides ReadOnly Property SortDirectionCore As ListSortDirection
        Get
            Return m_SortDirection
        End Get
    End Property

    Protected Overrides ReadOnly Property SortPropertyCore As PropertyDescriptor
        Get
            Return m_SortProperty
        End Get
    End Property

    Protected Overrides Sub ApplySortCore(prop As PropertyDescriptor, direction As ListSortDirection)
        Dim ItemList As List(Of T) = TryCast(Me.Items, List(Of T))
        If ItemList Is Nothing Then Exit Sub
        ItemList.Sort(New PCompare(Of T)(prop, direction))
        m_SortProperty = prop
        m_SortDirection = direction
        m_Sorted = True
        OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))
    End Sub
End Class
