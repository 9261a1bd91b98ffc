''' <summary>
''' Holds one report's settings as a plain property bag. Each property reads or writes its own
''' private field with no validation, conversion or side effect, so whatever a caller stores comes
''' back unchanged. Numeric settings such as paper size, bin, duplex, engine, type and category are
''' kept as raw Long values rather than enum types, so any Long is accepted. Position and size
''' values are kept as text and never parsed here. Until a property is set, Long fields read 0,
''' Boolean fields read False and String fields read Nothing rather than an empty string.
''' </summary>
Public Class clsReport
	' reports class file to hold additional items used to generate reports 
	' these additional items include properties such as print engine (crystal or samples) etc
	
	Const mstr_MODULE_NAME As String = "clsReport"
	
	Private mlngPKReport As Long
	Private mlngReportNumber As Long
	Private mstrReportName As String
	''' <summary>
	''' This flag is stored beside Left and Top but does not gate them: those values are returned
	''' whether this is True or False.
	''' </summary>
	Private mblnUserDefinableOffsets As Boolean
	Private mblnPayslipReport As Boolean
	Private mstrPrinterName As String
	Private mlngPaperSize As Long
	Private mlngPaperBin As Long
	Private mlngDuplex As Long
	Private mlngFKReportMessage As Long
	''' <summary>
	''' Engine, type and category are plain Longs, so the property does not check that a number is
	''' one the callers recognise; each caller decides what each value means.
	''' </summary>
	Private mlngEnumReportEngine As Long
	Private mlngEnumReportType As Long
	Private mblnAutomatedReport As Boolean
	Private mlngenmReportCategory As Long
	''' <summary>
	''' The file and query names are stored exactly as given, with no trimming and no check that the
	''' file or query exists.
	''' </summary>
	Private mstrReportFileName As String
	Private mstrQueryName As String
	Private mstrReportDescription As String
	''' <summary>
	''' Width, Height, Left and Top are Strings, so any caller that needs numbers must convert them
	''' itself.
	''' </summary>
	Private mstrWidth As String
	Private mstrHeight As String
	Private mstrLeft As String
	Private mstrTop As String
	
	
	Public Property PKReport() As Long
		Get
			' Assigning to the property name sets the Get result; it returns the field as stored.
			PKReport = mlngPKReport
		End Get
		Set(ByVal lngNewValue As Long)
			mlngPKReport = lngNewValue
		End Set
	End Property
	
	Public Property ReportNumber() As Long
		Get
			ReportNumber = mlngReportNumber
		End Get
		Set(ByVal lngNewValue As Long)
			mlngReportNumber = lngNewValue
		End Set
	End Property
	
	Public Property ReportName() As String
		Get
			ReportName = mstrReportName
		End Get
		Set(ByVal strNewValue As String)
			mstrReportName = strNewValue
		End Set
	End Property
	
	Public Property UserDefinableOffsets() As Boolean
		Get
			UserDefinableOffsets = mblnUserDefinableOffsets
		End Get
		Set(ByVal blnNewValue As Boolean)
			mblnUserDefinableOffsets = blnNewValue
		End Set
	End Property
	
	Public Property PayslipReport() As Boolean
		Get
			PayslipReport = mblnPayslipReport
		End Get
		Set(ByVal blnNewValue As Boolean)
			mblnPayslipReport = blnNewValue
		End Set
	End Property
	
	Public Property PrinterName() As String
		Get
			PrinterName = mstrPrinterName
		End Get
		Set(ByVal strNewValue As String)
			mstrPrinterName = strNewValue
		End Set
	End Property
	
	Public Property PaperSize() As Long
		Get
			PaperSize = mlngPaperSize
		End Get
		Set(ByVal lngNewValue As Long)
			mlngPaperSize = lngNewValue
		End Set
	End Property
	
	Public Property PaperBin() As Long
		Get
			PaperBin = mlngPaperBin
		End Get
		Set(ByVal lngNewValue As Long)
			mlngPaperBin = lngNewValue
		End Set
	End Property
	
	Public Property Duplex() As Long
		Get
			Duplex = mlngDuplex
		End Get
		Set(ByVal lngNewValue As Long)
			mlngDuplex = lngNewValue
		End Set
	End Property
	
	Public Property FKReportMessage() As Long
		Get
			FKReportMessage = mlngFKReportMessage
		End Get
		Set(ByVal lngNewValue As Long)
			mlngFKReportMessage = lngNewValue
		End Set
	End Property
	
	Public Property EnumReportEngine() As Long
		Get
			EnumReportEngine = mlngEnumReportEngine
		End Get
		Set(ByVal lngNewValue As Long)
			mlngEnumReportEngine = lngNewValue
		End Set
	End Property
	
	Public Property EnumReportType() As Long
		Get
			EnumReportType = mlngEnumReportType
		End Get
		Set(ByVal lngNewValue As Long)
			mlngEnumReportType = lngNewValue
		End Set
	End Property
	
	Public Property AutomatedReport() As Boolean
		Get
			AutomatedReport = mblnAutomatedReport
		End Get
		Set(ByVal blnNewValue As Boolean)
			mblnAutomatedReport = blnNewValue
		End Set
	End Property
	
	Public Property enmReportCategory() As Long
		Get
			enmReportCategory = mlngenmReportCategory
		End Get
		Set(ByVal lngNewValue As Long)
			mlngenmReportCategory = lngNewValue
		End Set
	End Property
	
	Public Property ReportFileName() As String
		Get
			ReportFileName = mstrReportFileName
		End Get
		Set(ByVal strNewValue As String)
			mstrReportFileName = strNewValue
		End Set
	End Property
	
	Public Property QueryName() As String
		Get
			QueryName = mstrQueryName
		End Get
		Set(ByVal strNewValue As String)
			mstrQueryName = strNewValue
		End Set
	End Property
	
	Public Property ReportDescription() As String
		Get
			ReportDescription = mstrReportDescription
		End Get
		Set(ByVal strNewValue As String)
			mstrReportDescription = strNewValue
		End Set
	End Property
	
	Public Property Width() As String
		Get
			Width = mstrWidth
		End Get
		Set(ByVal strNewValue As String)
			mstrWidth = strNewValue
		End Set
	End Property
	
	Public Property Height() As String
		Get
			Height = mstrHeight
		End Get
		Set(ByVal strNewValue As String)
			mstrHeight = strNewValue
		End Set
	End Property
	
	Public Property Left() As String
		Get
			Left = mstrLeft
		End Get
		Set(ByVal strNewValue As String)
			mstrLeft = strNewValue
		End Set
	End Property
	
	Public Property Top() As String
		Get
			Top = mstrTop
		End Get
		Set(ByVal strNewValue As String)
			mstrTop = strNewValue
		End Set
	End Property
End Class
