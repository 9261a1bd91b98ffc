''' <summary>
''' Holds one Double amount against a week number and a month number, with plain get and set
''' properties that store values as given, with no range checks and no link between the two numbers.
''' </summary>
Public Class clsTaxWeekPeriod

  Private Const mstr_MODULE_NAME As String = "clsTaxWeekPeriods"

  Private mlngWeekNo As Int32
  Private mlngMonthNo As Int32
  Private mdblAmount As Double

  Public Property WeekNo() As Int32

    Get
      WeekNo = mlngWeekNo
    End Get
    Set(ByVal vlngWeekNo As Int32)
      mlngWeekNo = vlngWeekNo
    End Set
  End Property

  Public Property MonthNo() As Int32

    Get
      MonthNo = mlngMonthNo
    End Get
    Set(ByVal vlngMonthNo As Int32)
      mlngMonthNo = vlngMonthNo
    End Set
  End Property

  Public Property Amount() As Double

    Get
      Amount = mdblAmount
    End Get
    Set(ByVal vdblAmount As Double)
      mdblAmount = vdblAmount
    End Set
  End Property
End Class
