''' <summary>
''' Holds one report's settings in plain fields. Each field is read and written through a matching
''' property that does no validation, conversion or other work, so a value reads back exactly as it
''' was last set. Unset fields keep their type defaults: 0 for Long, False for Boolean and Nothing
''' for String.
''' </summary>
Public Class clsReport

'------------------------------------------------------------------------------------------------------------
'   NOT APPLICABLE
'
'   ˁ CLASS VERSION 4.1.3.0
'
'   ESTABLISHMENT CLASS MODULE
'
'------------------------------------------------------------------------------------------------------------

	Const mstr_MODULE_NAME As String = "clsReport"

'------------------------------------------------------------------------------------------------------------

' OBJECT PROPERTIES

	Private mlngPKReport As Long
	''' <summary>
	''' ReportNumber is stored separately from PKReport, and nothing in this class ties the two
	''' together, so they can hold different values.
	''' </summary>
	Private mlngReportNumber As Long
	Private mstrReportName As String
	Private mblnUserDefinableOffsets As Boolean
	Private mblnPayslipReport As Boolean

	' Legacy
	Private mstrPrinterName As String
	''' <summary>
	''' PaperSize, PaperBin and Duplex are raw Long codes that are never checked against what a
	''' printer supports, so any number is stored, including a negative one.
	''' </summary>
	Private mlngPaperSize As Long
	Private mlngPaperBin As Long
	Private mlngDuplex As Long

	' Legacy - values correponds to the enum
	Private mlngFKReportMessage As Long
	''' <summary>
	''' These are held as Long rather than an enum type, so a number outside the enum's members is
	''' stored without error; convert with CType and test Enum.IsDefined wherever the value must be
	''' valid.
	''' </summary>
	Private mlngEnumReportEngine As Long
	Private mlngEnumReportType As Long
	Private mblnAutomatedReport As Boolean
	Private mlngenmReportCategory As Long

	''' <summary>
	''' These strings start as Nothing, so calling ReportFileName.Length on a fresh instance throws
	''' NullReferenceException; test with String.IsNullOrEmpty first.
	''' </summary>
	Private mstrReportFileName As String
	Private mstrQueryName As String
	Private mstrReportDescription As String

	''' <summary>
	''' Size and position are kept as strings, so "12.5" and "abc" are both accepted; a caller must
	''' parse them, for example with Double.TryParse, before doing any arithmetic.
	''' </summary>
	Private mstrWidth As String
	Private mstrHeight As String
	Private mstrLeft As String
	Private mstrTop As String

'------------------------------------------------------------------------------------------------------------

	Public Property PKReport() As Long
		Get
			' Assigning to the property name sets the getter's return value, and every property
			' here uses this form; each Set names its parameter RHS instead of using the implicit
			' Value.
			PKReport = mlngPKReport
		End Get
		Set (RHS As Long)
			mlngPKReport = RHS
		End Set
	End Property

	Public Property ReportNumber() As Long
		Get
			ReportNumber = mlngReportNumber
		End Get
		Set (RHS As Long)
			mlngReportNumber = RHS
		End Set
	End Property

	Public Property ReportName() As String
		Get
			ReportName = mstrReportName
		End Get
		Set (RHS As String)
			mstrReportName = RHS
		End Set
	End Property

	''' <summary>
	''' UserDefinableOffsets and PayslipReport are independent flags that both start False, and
	''' nothing stops both from being True at once.
	''' </summary>
	Public Property UserDefinableOffsets() As Boolean
		Get
			UserDefinableOffsets = mblnUserDefinableOffsets
		End Get
		Set (RHS As Boolean)
			mblnUserDefinableOffsets = RHS
		End Set
	End Property

	Public Property PayslipReport() As Boolean
		Get
			PayslipReport = mblnPayslipReport
		End Get
		Set (RHS As Boolean)
			mblnPayslipReport = RHS
		End Set
	End Property

	Public Property PrinterName() As String
		Get
			PrinterName = mstrPrinterName
		End Get
		Set (RHS As String)
			mstrPrinterName = RHS
		End Set
	End Property

	Public Property PaperSize() As Long
		Get
			PaperSize = mlngPaperSize
		End Get
		Set (RHS As Long)
			mlngPaperSize = RHS
		End Set
	End Property

	Public Property PaperBin() As Long
		Get
			PaperBin = mlngPaperBin
		End Get
		Set (RHS As Long)
			mlngPaperBin = RHS
		End Set
	End Property

	Public Property Duplex() As Long
		Get
			Duplex = mlngDuplex
		End Get
		Set (RHS As Long)
			mlngDuplex = RHS
		End Set
	End Property

	Public Property FKReportMessage() As Long
		Get
			FKReportMessage = mlngFKReportMessage
		End Get
		Set (RHS As Long)
			mlngFKReportMessage = RHS
		End Set
	End Property

	Public Property EnumReportEngine() As Long
		Get
			EnumReportEngine = mlngEnumReportEngine
		End Get
		Set (RHS As Long)
			mlngEnumReportEngine = RHS
		End Set
	End Property

	Public Property EnumReportType() As Long
		Get
			EnumReportType = mlngEnumReportType
		End Get
		Set (RHS As Long)
			mlngEnumReportType = RHS
		End Set
	End Property

	Public Property AutomatedReport() As Boolean
		Get
			AutomatedReport = mblnAutomatedReport
		End Get
		Set (RHS As Boolean)
			mblnAutomatedReport = RHS
		End Set
	End Property

	Public Property enmReportCategory() As Long
		Get
			enmReportCategory = mlngenmReportCategory
		End Get
		Set (RHS As Long)
			mlngenmReportCategory = RHS
		End Set
	End Property

	Public Property ReportFileName() As String
		Get
			ReportFileName = mstrReportFileName
		End Get
		Set (RHS As String)
			mstrReportFileName = RHS
		End Set
	End Property

	Public Property QueryName() As String
		Get
			QueryName = mstrQueryName
		End Get
		Set (RHS As String)
			mstrQueryName = RHS
		End Set
	End Property

	Public Property ReportDescription() As String
		Get
			ReportDescription = mstrReportDescription
		End Get
		Set (RHS As String)
			mstrReportDescription = RHS
		End Set
	End Property

	Public Property Width() As String
		Get
			Width = mstrWidth
		End Get
		Set (RHS As String)
			mstrWidth = RHS
		End Set
	End Property

	Public Property Height() As String
		Get
			Height = mstrHeight
		End Get
		Set (RHS As String)
			mstrHeight = RHS
		End Set
	End Property

	''' <summary>
	''' Inside this class, an unqualified Left(...) call resolves to this property and not to
	''' Microsoft.VisualBasic.Strings.Left, so any string code added here must write Strings.Left(s,
	''' n).
	''' </summary>
	Public Property Left() As String
		Get
			Left = mstrLeft
		End Get
		Set (RHS As String)
			mstrLeft = RHS
		End Set
	End Property

	''' <summary>
	''' Like Left, Top is a String, so setting "100" reads back as the text "100" and not the number
	''' 100.
	''' </summary>
	Public Property Top() As String
		Get
			Top = mstrTop
		End Get
		Set (RHS As String)
			mstrTop = RHS
		End Set
	End Property

'------------------------------------------------------------------------------------------------------------

End Class
