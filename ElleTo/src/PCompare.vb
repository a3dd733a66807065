''' <summary>
''' Orders items of type T by one property, read through a PropertyDescriptor, in the direction
''' fixed at construction. Compare strips formatting characters from both values' text, then
''' compares them as numbers when both parse and as strings otherwise, swapping the operands for
''' descending order. An item whose property value is Nothing comes before one with a value when
''' ascending and after it when descending.
''' </summary>
Friend Class PCompare(Of T)
    Implements System.Collections.Generic.IComparer(Of T)
    Private Property propDes As ComponentModel.PropertyDescriptor
    Private Property sortDir As ComponentModel.ListSortDirection
    Friend Sub New(ByVal SortProperty As ComponentModel.PropertyDescriptor, ByVal SortDirection As ComponentModel.ListSortDirection)
        propDes = SortProperty
        sortDir = SortDirection
    End Sub
    Friend Function Compare(ByVal a As T, ByVal b As T) As Integer Implements System.Collections.Generic.IComparer(Of T).Compare
        Dim result As Integer
        ' When both items are Nothing, result keeps its default of 0, so they count as equal.
        If a IsNot Nothing Or b IsNot Nothing Then
            If Not propDes.GetValue(a) Is Nothing AndAlso Not propDes.GetValue(b) Is Nothing Then
                Dim aa As String = propDes.GetValue(a).ToString
                Dim bb As String = propDes.GetValue(b).ToString
                ' Only a hyphen after the first character is removed: "45-67" becomes "4567",
                ' while "-3" keeps its minus sign.
                If InStr(aa, "-") > 1 Then
                    aa = Replace(aa, "-", "")
                End If
                If InStr(bb, "-") > 1 Then
                    bb = Replace(bb, "-", "")
                End If
                ' Example: "$1 200.50%" becomes "1200.50" and "12:30" becomes "1230", both
                ' numeric.
                aa = aa.Replace("$", "").Replace("%", "").Replace(":", "").Replace(" ", "")
                bb = bb.Replace("$", "").Replace("%", "").Replace(":", "").Replace(" ", "")
                If aa Is Nothing Then aa = ""
                If bb Is Nothing Then bb = ""
                If sortDir = ComponentModel.ListSortDirection.Ascending Then
                    ' Double comparison needs both sides numeric; a mixed pair falls back to
                    ' comparing the cleaned strings.
                    If IsNumeric(aa) And IsNumeric(bb) Then
                        result = Collections.Comparer.Default.Compare(CDbl(aa), CDbl(bb))
                    Else
                        result = Collections.Comparer.Default.Compare(aa, bb)
                    End If
                Else
                    If IsNumeric(aa) And IsNumeric(bb) Then
                        result = Collections.Comparer.Default.Compare(CDbl(bb), CDbl(aa))
                    Else
                        result = Collections.Comparer.Default.Compare(bb, aa)
                    End If
                End If
            ElseIf propDes.GetValue(a) IsNot Nothing OrElse propDes.GetValue(b) IsNot Nothing Then
                ' Exactly one value is Nothing here; -1 puts the item with Nothing first.
                result = If(propDes.GetValue(a) Is Nothing, -1, 1)
                If sortDir = ComponentModel.ListSortDirection.Descending Then result = -result
            End If
        End If
        Return result
    End Function
End Class
