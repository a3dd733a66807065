''' <summary>
''' The lists the IB responses are written to (m_utils, PublicVar_C); Broker_IB_OrderStatus writes
''' each execution's details there, one line per item.
''' </summary>
Public Class Utils
    Public Enum ListType
        ServerResponses
    End Enum

    Public ReadOnly ServerResponses As New List(Of String)

    ''' <summary>
    ''' AtEnd True appends the item, False puts it first.
    ''' </summary>
    Public Sub addListItem(ByVal List As ListType, ByVal Item As String, ByVal AtEnd As Boolean)
        Dim Target As List(Of String) = ServerResponses
        If AtEnd Then
            Target.Add(Item)
        Else
            Target.Insert(0, Item)
        End If
    End Sub
End Class
