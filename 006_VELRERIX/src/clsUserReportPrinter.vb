''' <summary>
''' Holds one saved print setting that ties a report, a printer and a user together by their keys,
''' along with paper size, paper bin and duplex values. Each property simply stores and returns an
''' Integer field, so a new object reads 0 everywhere until set. No value is checked against the
''' others, and the numeric codes are passed through without interpretation.
''' </summary>
Public Class clsUserReportPrinter
	
	Private Const mstr_MODULE_NAME As String = "clsUserReportPrinter"

	Private mlngPKUserReportPrinter As Integer
	Private mlngFKReport As Integer
	Private mlngFKPrinter As Integer
	Private mlngFKUser As Integer
	Private mlngPaperSize As Integer
	Private mlngPaperBin As Integer
	Private mlngDuplex As Integer
	
	Public Property PKUserReportPrinter() As Integer
		Get 
			PKUserReportPrinter = mlngPKUserReportPrinter
		End Get
		Set(ByVal lngPKUserReportPrinter As Integer)
			mlngPKUserReportPrinter = lngPKUserReportPrinter
		End Set
	End Property
	
	Public Property FKReport() As Integer
		Get 
			FKReport = mlngFKReport
		End Get
		Set(ByVal lngFKReport As Integer)
			mlngFKReport = lngFKReport
		End Set
	End Property
	
	Public Property FKPrinter() As Integer
		Get 
			FKPrinter = mlngFKPrinter
		End Get
		Set(ByVal lngFKPrinter As Integer)
			mlngFKPrinter = lngFKPrinter
		End Set
	End Property
	
	Public Property FKUser() As Integer
		Get 
			FKUser = mlngFKUser
		End Get
		Set(ByVal lngFKUser As Integer)
			mlngFKUser = lngFKUser
		End Set
	End Property
	
	Public Property PaperSize() As Integer
		Get 
			PaperSize = mlngPaperSize
		End Get
		Set(ByVal lngPaperSize As Integer)
			mlngPaperSize = lngPaperSize
		End Set
	End Property
	
	Public Property PaperBin() As Integer
		Get 
            PaperBin = mlngPaperBin
		End Get
		Set(ByVal lngPaperBin As Integer)
            mlngPaperBin = lngPaperBin
		End Set
	End Property

	Public Property Duplex() As Integer
		Get 
			Duplex = mlngDuplex
		End Get
		Set(ByVal lngDuplex As Integer)
			mlngDuplex = lngDuplex
		End Set
	End Property
End Class
