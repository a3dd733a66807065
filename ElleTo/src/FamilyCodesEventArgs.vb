''' <summary>
''' Holds family codes in an untyped Array, so readers must cast each element.
''' </summary>
Class FamilyCodesEventArgs
    Public Property familyCodes As Array
End Class
