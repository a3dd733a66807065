''' <summary>
''' Parses a "label:value" message taken from the sender's text and stores the value in the shared
''' FearGreedIndex. It shows the value on the main form's link label, colored by band, and passes it
''' to the alert check. An empty message, a message with no colon, or a missing main form ends the
''' call before the alert check.
''' </summary>
Module FearGreedIndex_CNN
    Public FearGreedIndex As Long

    Sub ProcessFearGreedIndexMsg(ByVal sender As Object, ByVal e As System.EventArgs)
        'Called By: Frm_GetFearGreedIndex_CNN.Frm_Handlers
        Dim Str As String = sender.ToString()
        Dim ArrStr() As String
        Dim FormatedStr As String
        If Str.Length <= 0 Then Exit Sub
        ArrStr = Str.Split(":")
        If ArrStr.Count <= 1 Then Exit Sub
        FearGreedIndex = ArrStr(1)
        FormatedStr = ArrStr(0).ToUpper
        If MainForm_ATM Is Nothing Then Exit Sub
        MainForm_ATM.LinkLbl_FearGreedCNN.ForeColor = Color.White
        MainForm_ATM.LinkLbl_FearGreedCNN.Text = FormatedStr & ":" & FearGreedIndex.ToString

        ' Select Case takes the first matching band. For example, "fear:30" shows "FEAR:30" on
        ' OrangeRed. The bands are: below 25 red, 25–44 orange red, 45–54 light orange, 55–74
        ' yellow-green, and 75 or more green.
        Select Case FearGreedIndex
            Case Is < 25
                MainForm_ATM.LinkLbl_FearGreedCNN.BackColor = Color.Red
            Case Is < 45
                MainForm_ATM.LinkLbl_FearGreedCNN.BackColor = Color.OrangeRed
            Case Is < 55
                MainForm_ATM.LinkLbl_FearGreedCNN.BackColor = Color.FromArgb(255, 255, 192, 128)  'Blur Orange
            Case Is < 75
                MainForm_ATM.LinkLbl_FearGreedCNN.BackColor = Color.YellowGreen
            Case Else
                MainForm_ATM.LinkLbl_FearGreedCNN.BackColor = Color.Green
        End Select
        CheckFearGreedIndexAlert(FearGreedIndex)
    End Sub
End Module
