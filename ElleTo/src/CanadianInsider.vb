Imports System.Net.Http

''' <summary>
''' Takes the insider table out of the canadianinsider.com pages the user browses in the WebLinks
''' panel (Ctrl_WebLinks); MsgSendToServer_DC.SendTopInsiderStrToServer_DC uploads it.
''' </summary>
Module CanadianInsider
    ''' <summary>
    ''' The page text, then only its insider table; "" when there is nothing to upload.
    ''' </summary>
    Public HttpStr_Insider As String = ""
    Public Url_TopFilers As String = "https://www.canadianinsider.com/top-filers"

    ''' <summary>
    ''' Keeps the "Top 20 TSX Filers Past 7 Days" block of the page, up to the end of its table.
    ''' </summary>
    Public Sub ProcessTopInsiderStr()
        HttpStr_Insider = GetInsiderTable(HttpStr_Insider, ">Top 20 TSX Filers Past 7 Days<")
    End Sub

    ''' <summary>
    ''' Reads the whole top-filers page and keeps its table. A failed read leaves "".
    ''' </summary>
    Public Sub GetInsiderTopFilers_Http()
        Try
            Dim PageStr As String = WebFunctions_C.MyHttpClient_C.GetStringAsync(Url_TopFilers).ConfigureAwait(False).GetAwaiter().GetResult()
            HttpStr_Insider = GetInsiderTable(PageStr, "<table")
        Catch ex As Exception
            HttpStr_Insider = ""
        End Try
    End Sub

    Private Function GetInsiderTable(ByVal PageStr As String, ByVal StartMark As String) As String
        Dim i As Integer = InStr(PageStr, StartMark)
        If i <= 0 Then Return ""
        Dim j As Integer = InStr(i, PageStr, "</table>")
        If j <= 0 Then Return ""
        Return Mid(PageStr, i, j + "</table>".Length - i)
    End Function
End Module
