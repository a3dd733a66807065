Imports System.IO
Imports System.IO.Compression
Module TSC64
    ''' <summary>
    ''' Reinstalls the script control when the registry default value of its class key is not the
    ''' expected 64-bit control name; a missing key makes ToString fail on Nothing, which the Catch
    ''' treats the same as a mismatch.
    ''' </summary>
    Public Sub CheckTSC64()
        Try
            Dim key As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\MSScriptControl.ScriptControl"
            Dim CurrentVal As String = Microsoft.Win32.Registry.GetValue(key, "", Nothing).ToString
            If CurrentVal <> "Tablacus Script Control 64" Then
                Installtsc64()
            End If
        Catch ex As Exception
            Installtsc64()
        End Try
    End Sub


    ''' <summary>
    ''' Downloads the add-on zip from the server into DataDir_C, unpacks it to a tsc64 folder,
    ''' launches its setup with elevation through the shell, deletes the zip and then closes this
    ''' application.
    ''' </summary>
    Public Sub Installtsc64()
        Dim ZipUrl As String = "http://" & ServerIP_ASM & ":188/ShareFiles/AddOns/tsc64_1254.zip"
        Dim SaveFolder As String = DataDir_C
        Dim ZipFileName As String = SaveFolder & "\" & "tsc64.zip"
        DnloadFileHttpClient(ZipUrl, ZipFileName)

        ExtractZipOverwrite(ZipFileName, DataDir_C + "\tsc64")

        Dim Proc As New System.Diagnostics.Process()
        With Proc
            .StartInfo.FileName = DataDir_C + "\tsc64\setup.exe"
            .StartInfo.UseShellExecute = True
            .StartInfo.Verb = "runas"
        End With

        Proc.Start()

        If File.Exists(DataDir_C + "\tsc64.zip") Then
            File.Delete(DataDir_C + "\tsc64.zip")
        End If

        Application.Exit()
    End Sub
End Module
