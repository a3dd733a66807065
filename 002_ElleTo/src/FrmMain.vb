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
