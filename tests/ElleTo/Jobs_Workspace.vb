Imports System.IO
Imports System.Windows.Forms
Imports ElleTo
Imports Xunit

' Jobs of section J (workspace, settings, utilities) through the program's own code, in the shared
' main window.
<Collection("Main window")>
Public Class Jobs_Workspace
    Private ReadOnly UI As MainWindow

    Public Sub New(UI As MainWindow)
        Me.UI = UI
        ProgramWindow.Ready(UI)
    End Sub

    ' J73: a chat line from the data server shows the account and the whole text (also "~").
    ' It runs on the window's thread, where the program makes its panels (made on the runner's
    ' thread, the chat panel kept a later test's socket connect from completing).
    <Fact>
    Public Sub ChatLineFromTheServerShowsAccountAndWholeText()
        UI.Run(Sub()
                   FromServer("Chat", "alice~^^~hi ~there")
                   Dim Items = ChatRoom.Panel_Chat.ListBoxChat.Items
                   Assert.Equal("alice hi ~there", Items(Items.Count - 1).ToString)
               End Sub)
    End Sub
End Class
