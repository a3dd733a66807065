''' <summary>
''' The user's data provider (Class_User.DP); no member of it is read yet.
''' </summary>
Public Class DataProviderClass
End Class
