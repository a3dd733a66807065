' Declares an empty class whose only member is a parameterless constructor.
Imports System.Collections.Concurrent
Imports System.Net.Http


Public Class Bar_AlertNews_Class
    Sub New()
    End Sub

End Class
