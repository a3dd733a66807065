' Holds the public state of a candle chart user control: price and volume limits, bar geometry,
' alert switches, colors and redraw flags, most of them plain auto-properties. A few setters also
' update the control's child labels directly. Setting LastPrice flips an indicator label's color,
' and setting Change picks the last-price color. The note setters store their text and pass it to
' ShowSecNote with a tag naming the note. The trade-reason, holdings and orders setters show or
' hide overlay labels on the price and volume pictures.
Imports System.ComponentModel

Partial Public Class CandleChart
    Inherits System.Windows.Forms.UserControl

#Region "Events"
#End Region

    ''' <summary>
    ''' The Hidden setting keeps the Windows Forms designer from writing this value into generated
    ''' form code, so it only ever holds a value set at run time.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property MousePositionPrice As Single
    Public Property MinLow As Single
    Public Property MaxHigh As Single
    Public Property MaxVolume As Long
    Public Property BarGap As Single
    Public Property BarWidth As Single

    Public Property HST As Class_HST
    Public Property ExtHrs As Boolean
    Public Property STG_List As New List(Of Class_Strategy)

    Public Property PopUpAlert As Boolean
    Public Property SoundAlert As Boolean
    Public Property EmailAlert As Boolean

    ''' <summary>
    ''' Each set toggles Lbl_L1Rcv_Chart between LightGray and Red, even if the price is unchanged,
    ''' so the label flickers once per update. Any starting color other than LightGray becomes
    ''' LightGray on the first set.
    ''' </summary>
    Public Property LastPrice As Single
        Get
            Return mLastPrice
        End Get
        Set(value As Single)
            mLastPrice = value
            If Lbl_L1Rcv_Chart.BackColor = Color.LightGray Then
                Lbl_L1Rcv_Chart.BackColor = Color.Red
            Else
                Lbl_L1Rcv_Chart.BackColor = Color.LightGray
            End If
        End Set
    End Property
    Public Property BidPrice As Single
    Public Property AskPrice As Single

    ''' <summary>
    ''' The sign of the change picks Color_LastPrice: 0.5 gives LightGreen, -0.2 gives Red and 0
    ''' gives White. A value assigned straight to Color_LastPrice lasts only until the next Change
    ''' set.
    ''' </summary>
    Public Property Change As Single
        Get
            Return mChange
        End Get
        Set(value As Single)
            mChange = value
            If mChange > 0 Then
                Color_LastPrice = Color.LightGreen
            ElseIf mChange < 0 Then
                Color_LastPrice = Color.Red
            Else
                Color_LastPrice = Color.White
            End If
        End Set
    End Property
    Public Property Color_LastPrice As Color

    ''' <summary>
    ''' Like the other note setters, this stores the value first and then hands it to ShowSecNote
    ''' with the tag that names this note.
    ''' </summary>
    Public Property NoteServer As String

        Get
            Return mNoteServer
        End Get
        Set(value As String)
            mNoteServer = value
            ShowSecNote(mNoteServer, "NoteS")
        End Set

    End Property

    Public Property NoteUser As String

        Get
            Return mNoteUser
        End Get
        Set(value As String)
            mNoteUser = value
            ShowSecNote(mNoteUser, "NoteU")
        End Set

    End Property
    ''' <summary>
    ''' There is no separate backing field here, so Lbl_RS.Text is the stored value and the getter
    ''' returns whatever the label currently shows.
    ''' </summary>
    Public Property NoteRS As String

        Get
            Return Lbl_RS.Text
        End Get
        Set(value As String)
            Lbl_RS.Text = value
            ShowSecNote(value, "NoteRS")
        End Set

    End Property

    Public Property NoteInsider As String

        Get
            Return mNoteInsider
        End Get
        Set(value As String)
            mNoteInsider = value
            ShowSecNote(mNoteInsider, "NoteInsider")
        End Set

    End Property

    Public Property NoteSectorS As String

        Get
            Return mNoteSectorS
        End Get
        Set(value As String)
            mNoteSectorS = value
            ShowSecNote(mNoteSectorS, "NoteSectorS")
        End Set

    End Property

    Public Property NoteSectorU As String

        Get
            Return mNoteSectorU
        End Get
        Set(value As String)
            mNoteSectorU = value
            ShowSecNote(mNoteSectorU, "NoteSectorU")
        End Set

    End Property

    ''' <summary>
    ''' A non-empty value moves the label onto PicVolume, uses a red background with alpha 130, and
    ''' turns carets into commas, so "a^b" shows as "TR:a,b". The getter returns that prefixed text,
    ''' not the value that was assigned. Nothing or "" hides the label and clears it.
    ''' </summary>
    Public Property NoteTradeReason As String

        Get
            Return Lbl_TradeReason.Text
        End Get
        Set(value As String)

            With Lbl_TradeReason
                If value IsNot Nothing AndAlso value.Length > 0 Then
                    .Parent = PicVolume
                    .Visible = True
                    .BringToFront()
                    .BackColor = Color.FromArgb(130, 255, 20, 20)
                    .Text = "TR:" & value.Replace("^", ",")
                Else
                    .Visible = False
                    .Text = ""
                End If
            End With

        End Set

    End Property

    ''' <summary>
    ''' Unlike the trade reason, "0" also counts as empty here and hides the label. A shown label
    ''' sits on PicPrice and is resized with its right edge kept in place.
    ''' </summary>
    Public Property Note_Holdings As String

        Get
            Return Lbl_Holdings.Text
        End Get
        Set(value As String)

            With Lbl_Holdings
                If value IsNot Nothing AndAlso value.Length > 0 AndAlso value <> "0" Then
                    .Parent = PicPrice
                    .Visible = True
                    .BringToFront()
                    .BackColor = Color.FromArgb(230, 255, 20, 25)
                    .Text = "H:" & value.Replace("^", ",")
                    ResizeLabelRight(Lbl_Holdings)
                Else
                    .Visible = False
                    .Text = ""
                End If
            End With

        End Set

    End Property

    ''' <summary>
    ''' Measures the current text in the label's font and sets the width to fit it, keeping Right
    ''' fixed. For example, Right 300 and a measured width of 60 give Width 60 and Left 240. The
    ''' text must be set before this is called, as both callers do.
    ''' </summary>
    Private Sub ResizeLabelRight(ByVal lbl As Label)

        Dim nextN As Integer = lbl.Right

        Dim textSize As Size = TextRenderer.MeasureText(lbl.Text, lbl.Font)
        lbl.Width = textSize.Width

        lbl.Left = nextN - lbl.Width

    End Sub

    ''' <summary>
    ''' Follows the same rules as Note_Holdings, but with a yellow background and an "O:" prefix.
    ''' </summary>
    Public Property Note_Orders As String

        Get
            Return Lbl_Orders.Text
        End Get
        Set(value As String)

            With Lbl_Orders
                If value IsNot Nothing AndAlso value.Length > 0 AndAlso value <> "0" Then
                    .Parent = PicPrice
                    .Visible = True
                    .BringToFront()
                    .BackColor = Color.FromArgb(230, 255, 255, 20)
                    .Text = "O:" & value.Replace("^", ",")
                    ResizeLabelRight(Lbl_Orders)
                Else
                    .Visible = False
                    .Text = ""
                End If
            End With

        End Set

    End Property

    Public Property Color_Text As Color
    Public Property Color_PriceBack As Color
    Public Property Color_PriceBackExt As Color
    Public Property Color_BarBorder As Color
    Public Property Color_BarUp As Color
    Public Property Color_BarDn As Color
    Public Property Color_Equal As Color
    ''' <summary>
    ''' These four colors are typed Object rather than Color, so the compiler accepts any value for
    ''' them.
    ''' </summary>
    Public Property Color_HeaderBack As Object
    Public Property Color_BarInfoText As Object
    Public Property Color_BarInfoBack As Object
    Public Property Color_PenSplit As Color
    Public Property Color_PenGrid As Color
    Public Property Color_DaySplit As Color
    Public Property Color_VolumeBack As Object
    Public Property Color_BarVolume As Color
    Public Property Color_BarSize As Color
    Public Property Color_BBDOut As Color
    Public Property Color_BBDMid As Color
    Public Property Color_RSI As Color
    Public Property Color_Avg1 As Color
    Public Property Color_Avg2 As Color
    Public Property Color_Avg3 As Color
    Public Property Color_Avg4 As Color
    Public Property Color_Avg5 As Color

    Public Property BackImage As Image
    Public Property Active As Boolean
    Public Property oldSymbol As String
    Public Property InUpDating As Boolean
    Public Property oldVolume As Long
    Public Property oldLastPrice As Single
    Public Property DrawCompleted As Boolean
    Public Property BarSize As String
    Public Property BarType As String
    Public Property CompanyNameStr As String
    Public Property DataReady As Boolean
    Public Property totalDays As Integer
    Public Property totalreqBarNum As Integer
    Public Property endDate As Long
    Public Property startDate As Long
    Public Property CanShowTxtInfo As Boolean

    Public Property OnlyReDrawLastPriceBar As Boolean
    Public Property OnlyReDrawLastVolBar As Boolean

End Class
