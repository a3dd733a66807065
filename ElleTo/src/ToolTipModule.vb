''' <summary>
''' Shows and hides a shared tooltip control held in PublicVar_C. ShowToolTip first turns off the
''' main form's delay timer. If the control exists, it copies the shared text in, takes its height
''' from the inner label and places it near the cursor. By default it sits 15 pixels right of and 20
''' below the cursor, but on the cursor's screen, where it would cross the right or bottom edge, its
''' right or bottom edge sits 20 pixels before the cursor instead. HideToolTip stops the same timer
''' and hides the control if visible.
''' </summary>
Module ToolTipModule

    Public Sub ShowToolTip()
        Dim CurScreen As System.Windows.Forms.Screen
        Dim CurScreenBound As Rectangle

        PublicVar_C.MainForm_ATM.Timer_DelayToShowToolTip.Enabled = False

        If PublicVar_C.Lbl_ToolTip Is Nothing = False Then
            CurScreen = Screen.FromPoint(Cursor.Position)
            CurScreenBound = CurScreen.Bounds

            With PublicVar_C.Lbl_ToolTip
                .ToolTipText = PublicVar_C.ToolTip_Text
                Dim TextRectSize As Integer = PublicVar_C.Lbl_ToolTip.Label_ToolTip.Height

                .Height = TextRectSize

                If (CurScreenBound.Width + CurScreenBound.Left) - Cursor.Position.X < PublicVar_C.Lbl_ToolTip.Width Then
                    .Left = Cursor.Position.X - 20 - PublicVar_C.Lbl_ToolTip.Width
                Else
                    .Left = Cursor.Position.X + 15
                End If

                If (CurScreenBound.Height + CurScreenBound.Top) - Cursor.Position.Y < PublicVar_C.Lbl_ToolTip.Height Then
                    .Top = Cursor.Position.Y - 20 - PublicVar_C.Lbl_ToolTip.Height
                Else
                    .Top = Cursor.Position.Y + 20
                End If

                .Visible = True

                .BringToFront()

                .TopMost = True
            End With
        End If
    End Sub

    Public Sub HideToolTip()
        If PublicVar_C.MainForm_ATM.Timer_DelayToShowToolTip.Enabled = True Then
            PublicVar_C.MainForm_ATM.Timer_DelayToShowToolTip.Enabled = False
        End If

        If PublicVar_C.Lbl_ToolTip Is Nothing = False Then
            If PublicVar_C.Lbl_ToolTip.Visible = True Then
                PublicVar_C.Lbl_ToolTip.Visible = False
            End If
        End If
    End Sub

End Module
