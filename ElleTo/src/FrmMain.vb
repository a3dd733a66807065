Imports System.IO.Compression
Imports System.Net.WebRequestMethods
Imports System.Security.Policy
Imports System.Threading
Imports CSharpAPI_Lib.DB
Imports CSharpAPI_Lib.BrokerClass
Imports System.Windows.Forms
Imports ElleTo.L1Data
Imports ElleTo.Ctrl_DBSearch
Imports ElleTo.WebLink

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' .NET Framework calls an EventHandler given to BeginInvoke with one argument as
    ''' (argument, EventArgs.Empty) and with none as (the form, EventArgs.Empty); Mono passes the
    ''' arguments as they are, so they are completed here the same way for the callers'
    ''' BeginInvoke(New EventHandler(...), msg).
    ''' </summary>
    Public Shadows Function BeginInvoke(ByVal Method As [Delegate], ByVal ParamArray Args() As Object) As IAsyncResult
        If TypeOf Method Is EventHandler AndAlso (Args Is Nothing OrElse Args.Length < 2) Then Args = {If(Args Is Nothing OrElse Args.Length = 0, Me, Args(0)), EventArgs.Empty}
        Return MyBase.BeginInvoke(Method, Args)
    End Function

    ''' <summary>
    ''' These nodes are Public, unlike the Friend controls, so code outside this assembly can reach
    ''' them. Each is Nothing until assigned.
    ''' </summary>
    Public TnodeGold As System.Windows.Forms.TreeNode
    Public TnodeUranium As System.Windows.Forms.TreeNode
    Public Tnode_MapLocal As System.Windows.Forms.TreeNode
    Public Tnode_MapServer As System.Windows.Forms.TreeNode
    ''' <summary>
    ''' This array is declared without bounds, so it is Nothing until it is sized with ReDim or
    ''' assigned. Indexing it or reading Length before then throws NullReferenceException.
    ''' </summary>
    Public Tnode_SectorLocal() As System.Windows.Forms.TreeNode
    ''' <summary>
    ''' A class-level Dim is Private to FrmMain and starts as False.
    ''' </summary>
    Dim TestComm As Boolean

    ''' <summary>
    ''' These strings start as Nothing, not "". The VB = operator treats Nothing as equal to "", but
    ''' calling a String member such as Length or Trim on them before assignment throws
    ''' NullReferenceException.
    ''' </summary>
    Dim Symbol As String
    Dim Ticker As String
    Dim StockRegion As String

    ''' <summary>
    ''' This is Private and Nothing until assigned, so every use must come after it is set or check
    ''' for Nothing first.
    ''' </summary>
    Dim mSecurity As SecurityClass

    '======================= Brokers ===================
End Class
