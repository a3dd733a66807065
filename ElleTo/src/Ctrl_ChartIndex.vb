''' <summary>
''' Hosts a panel of index charts that can be moved into the separate form FrmChartIndex or docked
''' back into MainForm_ATM.Panel_Main, and lays the charts out as stacked rows or a two-column grid.
''' The layout routine reads User.ChartIndexLayout and User.ChartIndexNum and reruns on every resize
''' and after the layout button flips the mode. Picking a bar size in the combo box passes it to
''' ShowChartIndex, but only once FrmChartListLoaded is set.
''' </summary>
Public Class Ctrl_ChartIndex
    Public Property SeparateWindow As Boolean
    Private Sub BtnChangeParentWindow_ChartIndex_Click(sender As Object, e As EventArgs) Handles BtnChangeParentWindow_ChartIndex.Click
        ' SeparateWindow records where the panel lives; the button's Tag ("M" or "S") and pin
        ' image are kept in step with it.
        If Not SeparateWindow Then
            SeparateWindow = True
            With BtnChangeParentWindow_ChartIndex
                .Tag = "M"
                .BackgroundImage = Img_Pin
            End With
            With Panel_ChartIndex
                .Parent = FrmChartIndex
                FrmChartIndex.Show()
                FrmChartIndex.BringToFront()
            End With
            BtnChangeParentWindow_ChartIndex.BringToFront()
        Else
            SeparateWindow = False
            With BtnChangeParentWindow_ChartIndex
                .Tag = "S"
                .BackgroundImage = Img_UnPin
            End With
            ' The separate form is hidden before the panel is handed back to the main form.
            FrmChartIndex.Visible = False
            With Panel_ChartIndex
                .Parent = MainForm_ATM.Panel_Main
                .Dock = DockStyle.Fill
                .BringToFront()
            End With
            BtnChangeParentWindow_ChartIndex.BringToFront()
        End If
        ' Docking after either branch makes the panel fill whichever parent it now has.
        Panel_ChartIndex.Dock = DockStyle.Fill
    End Sub
    Sub Panel_ChartIndex_Resize()
        Dim i As Integer
        Dim ChartHeight As Integer

        If User.ChartIndexLayout = "H" Then
            ' Layout needs the chart at index ChartIndexNum - 1; if the array or that last chart
            ' doesn't exist yet, nothing is moved.
            If ChartIndex_1 IsNot Nothing AndAlso
                   ChartIndex_1(User.ChartIndexNum - 1) IsNot Nothing Then
                ' 20 * ScreenRatio pixels stay free at the top and the rest is split evenly:
                ' height 520, ratio 1 and 4 charts give 125 each, at tops 20, 145, 270 and 395.
                ChartHeight = (ClientSize.Height - 20 * MySetting.ScreenRatio) / User.ChartIndexNum
                For i = 0 To User.ChartIndexNum - 1
                    With ChartIndex_1(i)
                        .Left = 0
                        .Width = ClientSize.Width
                        .Height = ChartHeight
                        .Top = i * ChartHeight + 20 * MySetting.ScreenRatio
                    End With
                Next
            End If
        Else
            If ChartIndex_1 IsNot Nothing AndAlso
                   ChartIndex_1(User.ChartIndexNum - 1) IsNot Nothing Then
                ' Two columns, so rows = count / 2, rounded up. With 4 charts there are 2 rows.
                ChartHeight = (ClientSize.Height - 20 * MySetting.ScreenRatio) / ((User.ChartIndexNum + 1) \ 2)
                For i = 0 To User.ChartIndexNum - 1
                    With ChartIndex_1(i)
                        .Width = ClientSize.Width / 2
                        .Height = ChartHeight
                        ' i \ 2 gives the row and i Mod 2 the column, so charts fill left to
                        ' right, then down; the fifth chart (i=4) sits in row 2, left column.
                        .Top = (i \ 2) * ChartHeight + 20 * MySetting.ScreenRatio
                        If i Mod 2 = 0 Then
                            .Left = 0
                        Else
                            ' The right column starts one pixel past the left chart's width.
                            .Left = .Width + 1
                        End If
                    End With
                Next
            End If
        End If
    End Sub

    Private Sub Panel_ChartIndex_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        Panel_ChartIndex_Resize()
    End Sub

    Private Sub Panel_ChartIndex_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CmbBarSize.DropDownStyle = ComboBoxStyle.DropDownList
        ' These codes are what ShowChartIndex later receives as the bar size.
        CmbBarSize.Items.AddRange({"W", "D", "m60", "m30", "m15", "m5", "m3", "m1"})
    End Sub

    Private Sub Btn_LayOut_Click(sender As Object, e As EventArgs) Handles Btn_LayOut.Click
        If User.ChartIndexLayout = "H" Then
            User.ChartIndexLayout = "V"
            Btn_LayOut.Text = "-"
        Else
            User.ChartIndexLayout = "H"
            Btn_LayOut.Text = "|"
        End If
        ' Lay out at once, since changing the mode raises no resize event.
        Panel_ChartIndex_Resize()
    End Sub

    Private Sub CmbBarSize_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBarSize.SelectedIndexChanged
        ' Selections made before FrmChartListLoaded is set are ignored.
        If FrmChartListLoaded Then ShowChartIndex(CmbBarSize.Text.Trim)
    End Sub


End Class
