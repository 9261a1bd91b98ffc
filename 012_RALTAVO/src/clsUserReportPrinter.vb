''' <summary>
''' Records, for one user and one report, which printer to use together with three Integer print
''' settings. Each property only reads and writes its field, with no checks on the keys or settings.
''' </summary>
Public Class clsUserReportPrinter
	
	Private Const mstr_MODULE_NAME As String = "clsUserReportPrinter"
	Private mlngPKUserReportPrinter As Integer
	Private mlngFKReport As Integer
	Private mlngFKPrinter As Integer
	Private mlngFKUser As Integer
	''' <summary>
	''' Paper size, bin and duplex are bare Integer codes with no enumeration or range check here;
	''' each defaults to 0 until it is set.
	''' </summary>
	Private mlngPaperSize As Integer
	Private mlngPaperBin As Integer
	Private mlngDuplex As Integer
	
	Public Property PKUserReportPrinter() As Integer
		Get
			PKUserReportPrinter = mlngPKUserReportPrinter
		End Get
		Set(ByVal Value As Integer)
			mlngPKUserReportPrinter = Value
		End Set
	End Property
	
	Public Property FKReport() As Integer
		Get
			FKReport = mlngFKReport
		End Get
		Set(ByVal Value As Integer)
			mlngFKReport = Value
		End Set
	End Property
	
	Public Property FKPrinter() As Integer
		Get
			FKPrinter = mlngFKPrinter
		End Get
		Set(ByVal Value As Integer)
			mlngFKPrinter = Value
		End Set
	End Property
	
	Public Property FKUser() As Integer
		Get
			FKUser = mlngFKUser
		End Get
		Set(ByVal Value As Integer)
			mlngFKUser = Value
		End Set
	End Property
	
	Public Property PaperSize() As Integer
		Get
			PaperSize = mlngPaperSize
		End Get
		Set(ByVal Value As Integer)
			mlngPaperSize = Value
		End Set
	End Property
	
	Public Property PaperBin() As Integer
		Get
			PaperBin = mlngPaperBin
		End Get
		Set(ByVal Value As Integer)
			mlngPaperBin = Value
		End Set
	End Property
	
	Public Property Duplex() As Integer
		Get
			Duplex = mlngDuplex
		End Get
		Set(ByVal Value As Integer)
			mlngDuplex = Value
		End Set
	End Property
End Class
