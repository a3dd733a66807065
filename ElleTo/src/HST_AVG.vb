''' <summary>
''' Flags a bar whose price comes back to the Avg3 line after six bars that stayed clear of it. It
''' can add one support alert and one resistance alert per bar to the shared alert list. Each alert
''' type is the BarSize prefix plus "50U" or "50D". An existing alert with the same bar number and
''' type stops a second one from being added.
''' </summary>
Module HST_AVG

#Region "Alert_测量Avg是Support和Resistance"
    Public Function STG_GetAVG_Alert(ByRef i As Integer, ByRef BarSize As String, ByRef Bar As List(Of Class_BarData), ByRef BarAlertList As List(Of Class_BarAlert)) As Boolean
        If Bar.Count <= 7 Then
            Return False
        End If

        ' Bars i-1 through i-6 are read below, so i must be at least 6.
        If i < 6 Then
            Return False
        End If

        Dim Up_FreeFall_Num As Integer = 0
        Dim Down_FreeFall_Num As Integer = 0
        Dim Up_PullBack_Num As Integer = 0
        Dim Down_BounceBack_Num As Integer = 0

        'Avg50 Sup & Res control
        Dim UnTestedK As Boolean = True

        ' The support test holds only if each of the six prior bars had its Low strictly above
        ' Avg3, meaning price has not yet come down to the line.
        For y = i - 1 To i - 6 Step -1
            If Bar(y).Low <= Bar(y).Avg3 Then
                UnTestedK = False
                Exit For
            End If
        Next
        If UnTestedK = True Then
            ' With AL10 = 0.40 the tolerance is 0.10, so a Low of 10.05 against an Avg3 of 10.00
            ' (gap 0.05) makes an alert. Because Abs is used, a Low slightly below the line also
            ' counts.
            If Math.Abs(Bar(i).Low - Bar(i).Avg3) <= Bar(i).AL10 / 4 Then '比较i和Avg3 相隔不超过 Alert10 的25%
                Dim AlertNam_50U As String = BarSize & "50U"
                Dim NewAlert_50U As Boolean = False
                For ss_1 = 0 To BarAlertList.Count - 1
                    ' A match on both bar number and type means this alert already exists, so no
                    ' second "B" is added when the same bar is checked again.
                    If BarAlertList.Item(ss_1).BarNum_Alert = i AndAlso BarAlertList.Item(ss_1).AlertType = AlertNam_50U Then
                        NewAlert_50U = True
                        Exit For
                    End If
                Next
                If NewAlert_50U = False Then
                    Dim NewBarAlert As New Class_BarAlert
                    With NewBarAlert
                        .BarNum_Alert = i
                        .BarStartTime = Bar(i).StartTime
                        .AlertType = AlertNam_50U
                        .AlertInfo.InfoText = "B"
                        .AlertInfo.InfoFontSize = 9
                    End With
                    BarAlertList.Add(NewBarAlert)
                End If


            End If
        End If

        Dim UnTestedK_Res As Boolean = True

        ' This is the mirror of the support test: each of the six prior bars must have its High
        ' strictly below Avg3.
        For y = i - 1 To i - 6 Step -1
            If Bar(y).High >= Bar(y).Avg3 Then
                UnTestedK_Res = False
                Exit For
            End If
        Next
        If UnTestedK_Res = True Then
            If Math.Abs(Bar(i).Avg3 - Bar(i).High) <= Bar(i).AL10 / 4 Then '比较i和Avg3 相隔不超过 Alert10 的25%
                Dim AlertNam_50D As String = BarSize & "50D"
                Dim NewAlert_50D As Boolean = False
                For ss_1 = 0 To BarAlertList.Count - 1
                    If BarAlertList.Item(ss_1).BarNum_Alert = i AndAlso BarAlertList.Item(ss_1).AlertType = AlertNam_50D Then
                        NewAlert_50D = True
                        Exit For
                    End If
                Next
                If NewAlert_50D = False Then
                    Dim NewBarAlert As New Class_BarAlert
                    With NewBarAlert
                        .BarNum_Alert = i
                        .BarStartTime = Bar(i).StartTime
                        .AlertType = AlertNam_50D
                        .AlertInfo.InfoText = "S"
                        .AlertInfo.InfoFontSize = 9
                    End With
                    BarAlertList.Add(NewBarAlert)
                End If


            End If
        End If

        ' The result is True whenever the list holds any alert, including alerts from earlier
        ' calls, so False means only that the list is empty.
        If BarAlertList.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
#End Region


End Module
