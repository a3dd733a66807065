' Creates one shared WebView2 environment whose user data lives under the application data folder.
Imports Microsoft.Web.WebView2.Core

Module ini_1_WebView2
    Public env_Webview2 As CoreWebView2Environment

    Public Async Sub InitializeWebView2()
        env_Webview2 = Await CoreWebView2Environment.CreateAsync(Nothing, DataDir_C & "\Webview2_Data", Nothing)

    End Sub

End Module
