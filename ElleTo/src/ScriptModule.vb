' Evaluates a user-written alert condition against one security through the COM Script Control.
' The result is "True" or "False" followed by ":Valid", or "False:Invalid" on any failure.
' ChkScriptAlertCondition first loads a prelude that copies the security's prices into script
' globals, so conditions can use names such as Last or Ask. ChkScriptWithReflection binds the
' control late by ProgID and evaluates the condition directly, without that prelude.
Imports System.Xml.Linq

Module ScriptModule
    Public Function ChkScriptAlertCondition(ByRef mSecurity As SecurityClass, ByRef OrderCondition As String, ByVal ScriptType As String) As String 'ScriptType="VBScript or JScript" OrderCondition="S.LAST=100"
        Dim sc As New MSScriptControl.ScriptControl()
        Dim OKCondition As Boolean
        Dim Script As String = ""

        Try
            ' The prelude is held as the text of an XElement, and its leading apostrophe turns the
            ' Option Explicit line into a script comment.
            Dim xDoc As New XElement("s")
            xDoc.Add(" 'Option Explicit On
        Dim Last,LastSZ,Bid,BidSZ,Ask,AskSZ,Volume,High,Low,Open,Close
        Sub Main()
                        
            With S
                Last=.LastPrice
                LastSZ=.LastSize
                Bid=.BidPrice
                BidSZ=.BidSize
                Ask=.AskPrice
                AskSZ=.AskSize
                Volume=.Volume
                High=.DayHigh
                Low=.DayLow
                Open=.OpenPrice
                Close=.Close_PreDay
            End With

        End Sub
        ")

            ' Converting the XElement to a String gives its text content without the <s> tags, so
            ' only script code is loaded.
            Script = xDoc
            OKCondition = False
            With sc
                .Language = ScriptType
                .Reset()
                .AddObject("S", mSecurity, True)
                .AddCode(Script)
                ' Main has to run before Eval because it fills Last, Close and the other globals
                ' from S. For example, Last>Close with LastPrice 2 and Close_PreDay 1.5 returns
                ' "True:Valid".
                .Run("Main")
                OKCondition = .Eval(OrderCondition)
            End With

            ChkScriptAlertCondition = OKCondition.ToString & ":Valid"

        Catch ex As Exception
            MessageBox.Show("LastPrice = " & mSecurity.LastPrice & vbCrLf & "Error in Function ChkScriptAlertCondition:" & vbCrLf & OrderCondition & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
            ' OKCondition is still False at this point, because it was reset before the script ran
            ' and is assigned only when Eval succeeds.
            ChkScriptAlertCondition = OKCondition.ToString & ":Invalid"
        End Try

    End Function
    Public Function ChkScriptWithReflection(ByRef mSecurity As SecurityClass, ByRef OrderCondition As String, ByVal ScriptType As String) As String
        Dim OKCondition As Boolean

        Dim scriptControlType As Type = Type.GetTypeFromProgID("MSScriptControl.ScriptControl")
        ' If the Script Control is not registered, the function returns "False:Invalid" without
        ' showing any message.
        If scriptControlType Is Nothing Then
            Return OKCondition.ToString & ":Invalid"
        End If

        Dim sc As Object = Activator.CreateInstance(scriptControlType)
        Try
            scriptControlType.InvokeMember("Language", Reflection.BindingFlags.SetProperty, Nothing, sc, New Object() {ScriptType})
            scriptControlType.InvokeMember("AddObject", Reflection.BindingFlags.InvokeMethod, Nothing, sc, New Object() {"S", mSecurity, True})
            ' No AddCode or Run is issued here, so the prelude's names are undefined; the
            ' condition must use S members or the members that AddMembers exposes.
            OKCondition = CBool(scriptControlType.InvokeMember("Eval", Reflection.BindingFlags.InvokeMethod, Nothing, sc, New Object() {OrderCondition}))
            Return OKCondition.ToString & ":Valid"
        Catch ex As Exception
            Return OKCondition.ToString & ":Invalid"
        End Try
    End Function
End Module
