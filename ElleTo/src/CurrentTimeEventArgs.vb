''' <summary>
''' Holds one time value as a 64-bit Long, left unconverted to any date type.
''' </summary>
Class CurrentTimeEventArgs

    Public Property time As Long
End Class
