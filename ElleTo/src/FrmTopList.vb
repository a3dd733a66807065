' Lets the user drag the window with the left mouse button and keeps it open until the application
' exits. On load the form adds itself to the shared PublicVar_C.FormsCollection.Forms list. A
' mouse move with the left button held releases mouse capture, then sends WM_SYSCOMMAND to the
' form's own handle so Windows moves the window as if its caption were dragged.
Imports CSharpAPI
Imports System.Runtime.InteropServices

Public Class FrmTopList
    <DllImport("user32.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Function ReleaseCapture() As Boolean

    End Function

    <DllImport("user32.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr

    End Function
    Private Sub FrmTopListClass_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '1、添加到窗体集合中
        PublicVar_C.FormsCollection.Forms.Add(Me)

    End Sub

    Private Sub FrmTopList_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            '产生窗体移动的效果
            ReleaseCapture()
            Call SendMessage(Me.Handle, WM_SYSCOMMAND, SC_MOVE Or HTCAPTION, 0)
        End If
    End Sub

    Private Sub FrmTopList_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Close requests are cancelled, including Close calls from code, except on application exit or system shutdown.
        If e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.WindowsShutDown Then
            e.Cancel = True
        End If
    End Sub

    Private Sub FrmTopList_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown

    End Sub

End Class
