''' <summary>
''' Holds news providers in an untyped Array; element type is not declared here.
''' </summary>
Class NewsProvidersEventArgs
    Public Property newsProviders As Array
End Class
