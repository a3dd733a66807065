''' <summary>
''' Holds the settings of one chart trade signal: strategy name and script language, back-test and
''' direction flags, bar size, repeat count and validity range. It also holds open, stop and two
''' optional target conditions, each kept both as a Boolean and as its text. Display defaults are a
''' size 8 font with a green "B" marker for long, a red "S" marker for short, and a "D" bar size.
''' </summary>
Public Class Class_TradeSignal_Chart
    Public Property StrategyName As String
    Public Property ScriptLanguage As String
    Public Property BackTest As Boolean
    Public Property Direction As String
    Public Property BarSize As String = "D"
    Public Property Repeat As Boolean
    Public Property RepeatTimes As Long
    Public Property ValidFrom As String
    Public Property ValidTo As String
    Public Property AlertOnly As String
    Public Property OpenCondition As Boolean
    Public Property OpenConditionStr As String
    Public Property StopCondition As Boolean
    Public Property StopConditionStr As String

    Public Property Target1Enabled As Boolean
    Public Property Target1Condition As Boolean
    Public Property Target1ConditionStr As String
    Public Property Target1Avg10SZRatio As Single

    Public Property Target2Enabled As Boolean
    Public Property Target2Condition As Boolean
    Public Property Target2ConditionStr As String
    Public Property Target2Avg10SZRatio As Single

    Public Property FontSize As Single = 8
    Public Property LongTextColor As Color = Color.Green
    Public Property LongText As String = "B"
    Public Property ShortTextColor As Color = Color.Red
    Public Property ShortText As String = "S"


End Class
