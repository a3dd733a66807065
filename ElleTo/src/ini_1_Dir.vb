''' <summary>
''' Builds the local data tree and fetches missing resource files. Ini_Dir_C sets the data root,
''' creates every folder and then prunes the watch-list file. CreateDir finishes by starting
''' WebView2 set-up, which completes later on its own. DownloadResourceFiles copies files from a
''' server folder that mirrors the local layout, and skips any file already present. Every path here
''' derives from DataDir_C, so it must be set before the other methods run.
''' </summary>
Module ini_1_Dir
    Public Sub Ini_Dir_C()
        ' AppPath is joined directly to the folder name, so it must already end in a separator for
        ' the folder to land inside it.
        DataDir_C = AppPath & "AtomTraderData"
        ' Must follow the assignment above, because every path in CreateDir is built from
        ' DataDir_C.
        CreateDir()
        WatchListFile = DataDir_C & "\WatchList\WatchList.txt"
        ' Runs after CreateDir, so the WatchList folder exists, although the file itself may not
        ' exist yet.
        TopListScan_User.RemoveExpiredSecFromRecentToplist(WatchListFile)
    End Sub

    Public Sub CreateDir()
        ' This is an absolute path outside the data root.
        CreateDirByName("C:\Stock")
        ' Parents are listed before children, though FileSystem.CreateDirectory also creates any
        ' missing parent levels itself.
        CreateDirByName(DataDir_C)
        CreateDirByName(DataDir_C & "\Alerts")
        CreateDirByName(DataDir_C & "\Alerts\MyAlert")
        CreateDirByName(DataDir_C & "\Alerts\YourAlert")
        CreateDirByName(DataDir_C & "\Alerts\PatternAlerts")
        CreateDirByName(DataDir_C & "\Alerts\VolAlerts")
        CreateDirByName(DataDir_C & "\Alerts\SavedFiles")
        CreateDirByName(DataDir_C & "\AutoTrade")
        CreateDirByName(DataDir_C & "\BackUp")
        CreateDirByName(DataDir_C & "\HST")
        CreateDirByName(DataDir_C & "\HST\CA")
        CreateDirByName(DataDir_C & "\HST\US")
        CreateDirByName(DataDir_C & "\HST\DayClose")
        CreateDirByName(DataDir_C & "\Insider")
        CreateDirByName(DataDir_C & "\Insider\SavedFiles")
        CreateDirByName(DataDir_C & "\Log")
        CreateDirByName(DataDir_C & "\News")
        CreateDirByName(DataDir_C & "\News\SavedFiles")
        CreateDirByName(DataDir_C & "\SecSearch")
        CreateDirByName(DataDir_C & "\PIC")
        CreateDirByName(DataDir_C & "\PIC\LOGO")
        CreateDirByName(DataDir_C & "\PropertyMap")
        CreateDirByName(DataDir_C & "\Sector")
        CreateDirByName(DataDir_C & "\WatchList")
        CreateDirByName(DataDir_C & "\WatchList\ExtFile")
        CreateDirByName(DataDir_C & "\Setting")
        CreateDirByName(DataDir_C & "\Setting\Setting_Alert_Mix")
        CreateDirByName(DataDir_C & "\Setting\Setting_Alert_Pattern")
        CreateDirByName(DataDir_C & "\Setting\Setting_Alert_Vol")
        CreateDirByName(DataDir_C & "\Setting\Setting_Chart")
        CreateDirByName(DataDir_C & "\Setting\Setting_Grid")
        CreateDirByName(DataDir_C & "\Setting\Setting_LayOut")
        CreateDirByName(DataDir_C & "\Setting\Setting_ScrollScreen")
        CreateDirByName(DataDir_C & "\Setting\Setting_TopScan")
        CreateDirByName(DataDir_C & "\Setting\Setting_UI")
        CreateDirByName(DataDir_C & "\Setting\Setting_User")
        CreateDirByName(DataDir_C & "\Sound")
        CreateDirByName(DataDir_C & "\Broker")
        CreateDirByName(DataDir_C & "\Broker\NB")
        CreateDirByName(DataDir_C & "\Broker\DJ")
        CreateDirByName(DataDir_C & "\Broker\QT")
        CreateDirByName(DataDir_C & "\Broker\VB")
        CreateDirByName(DataDir_C & "\Broker\CI")
        CreateDirByName(DataDir_C & "\Broker\IB")
        CreateDirByName(DataDir_C & "\Broker\TDCA")
        CreateDirByName(DataDir_C & "\Broker\TDUS")
        CreateDirByName(DataDir_C & "\res")
        CreateDirByName(DataDir_C & "\WebLinks")
        CreateDirByName(DataDir_C & "\Strategy")
        ' Webview2_Data must exist here because InitializeWebView2 points the WebView2 user-data
        ' folder at it.
        CreateDirByName(DataDir_C & "\Webview2_Data")
        CreateDirByName(DataDir_C & "\Webview2_Data_Brokers")
        CreateDirByName(DataDir_C & "\Webview2_Data_News")
        CreateDirByName(DataDir_C & "\SecList")
        ' InitializeWebView2 is an Async Sub, so CreateDir returns before the environment exists,
        ' and env_Webview2 stays Nothing until its await completes.
        InitializeWebView2()
    End Sub

    Public Sub CreateDirByName(ByVal DirName As String)
        ' The existence check makes repeated calls harmless; existing folders and their contents
        ' are left untouched.
        If Not System.IO.Directory.Exists(DirName) Then
            FileIO.FileSystem.CreateDirectory(DirName)
        End If
    End Sub


    Public Sub DownloadResourceFiles()
        ' All downloads use plain HTTP on port 188 to the host in ServerIP_ASM, under a folder
        ' laid out like the local data tree.
        Dim serverFolder As String = "http://" & ServerIP_ASM & ":188/ShareFiles/Stock/AtomTraderData"
        'weblink
        Dim Url As String
        Dim FileName As String
        Dim ProgressBar As String
        ' Each resource is downloaded only when it is missing locally, so an existing copy is
        ' never refreshed.
        If IO.File.Exists(DataDir_C & "\WebLinks\WebLinks.txt") = False Then
            Url = serverFolder & "/WebLinks/WebLinks.txt"
            FileName = DataDir_C & "\WebLinks\WebLinks.txt"
            ' Nothing is passed because no progress display is tied to these downloads.
            ProgressBar = Nothing
            SharedFunctions.DownLoadFile(Url, FileName, ProgressBar)
        End If

        'sound news
        If IO.File.Exists(DataDir_C & "\Sound\NewsCA.wav") = False Then
            Url = serverFolder & "/Sound/NewsCA.wav"
            FileName = DataDir_C & "\Sound\NewsCA.wav"
            ProgressBar = Nothing
            SharedFunctions.DownLoadFile(Url, FileName, ProgressBar)
        End If

        ' Images go through the HttpClient-based helper rather than DownLoadFile.
        If IO.File.Exists(DataDir_C & "\PIC\Flag_CA.png") = False Then
            FileOperation_C.DnloadFileHttpClient(serverFolder & "/PIC/Flag_CA.png", DataDir_C & "\PIC\Flag_CA.png")
        End If
        If IO.File.Exists(DataDir_C & "\PIC\Flag_US.png") = False Then
            FileOperation_C.DnloadFileHttpClient(serverFolder & "/PIC/Flag_US.png", DataDir_C & "\PIC\Flag_US.png")
        End If
        If IO.File.Exists(DataDir_C & "\PIC\Blanc.png") = False Then
            FileOperation_C.DnloadFileHttpClient(serverFolder & "/PIC/Blanc.png", DataDir_C & "\PIC\Blanc.png")
        End If
        If IO.File.Exists(DataDir_C & "\PIC\Pin.bmp") = False Then
            FileOperation_C.DnloadFileHttpClient(serverFolder & "/PIC/Pin.bmp", DataDir_C & "\PIC\Pin.bmp")
        End If
        If IO.File.Exists(DataDir_C & "\PIC\UnPin.bmp") = False Then
            FileOperation_C.DnloadFileHttpClient(serverFolder & "/PIC/UnPin.bmp", DataDir_C & "\PIC\UnPin.bmp")
        End If

    End Sub

End Module
