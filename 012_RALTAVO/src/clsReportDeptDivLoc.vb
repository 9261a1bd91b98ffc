''' <summary>
''' Holds one row that links a report, through FKReport, to a company and three level values, each
''' an Integer field behind a plain read/write property. clsReportDeptDivLocs.Add creates instances
''' with New and stores them in a Microsoft.VisualBasic.Collection, keyed when a non-empty key is
''' given. A repeated key makes that Add raise an error instead. COM clients create the class by the
''' ProgId in the attribute.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsReportDeptDivLoc_NET.clsReportDeptDivLoc")> _
Public Class clsReportDeptDivLoc
	
	'------------------------------------------------------------------------------------------------------------
	'   NOT APPLICABLE
	'
	'   ˁ CLASS VERSION 4.1.3.0
	'
	'   ESTABLISHMENT CLASS MODULE
	'
	'------------------------------------------------------------------------------------------------------------
	
	Const mstr_MODULE_NAME As String = "clsReportDeptDivLoc"
	
	'------------------------------------------------------------------------------------------------------------
	
	' OBJECT PROPERTIES
	
	Private mlngPKReportDeptDivLoc As Integer
	''' <summary>
	''' FKReport is Integer while clsReport.PKReport is Long, so copying a PKReport of 3000000000
	''' into it raises OverflowException; only values up to 2147483647 fit.
	''' </summary>
	Private mlngFKReport As Integer
	Private mlngFKCompany As Integer
	''' <summary>
	''' The level values start at 0 and accept any Integer, with no check on whether they exist or
	''' relate to one another.
	''' </summary>
	Private mlngLevelCbo1 As Integer
	Private mlngLevelCbo2 As Integer
	Private mlngLevelCbo3 As Integer
	
	'------------------------------------------------------------------------------------------------------------
	
	Public Property PKReportDeptDivLoc() As Integer
		Get 
			PKReportDeptDivLoc = mlngPKReportDeptDivLoc
		End Get
		Set 
			mlngPKReportDeptDivLoc = Value
		End Set
	End Property

	Public Property FKReport() As Integer
		Get 
			FKReport = mlngFKReport
		End Get
		Set 
			mlngFKReport = Value
		End Set
	End Property

	Public Property FKCompany() As Integer
		Get 
			FKCompany = mlngFKCompany
		End Get
		Set 
			mlngFKCompany = Value
		End Set
	End Property

	Public Property LevelCbo1() As Integer
		Get 
			LevelCbo1 = mlngLevelCbo1
		End Get
		Set 
			mlngLevelCbo1 = Value
		End Set
	End Property

	Public Property LevelCbo2() As Integer
		Get 
			LevelCbo2 = mlngLevelCbo2
		End Get
		Set 
			mlngLevelCbo2 = Value
		End Set
	End Property

	Public Property LevelCbo3() As Integer
		Get 
			LevelCbo3 = mlngLevelCbo3
		End Get
		Set 
			mlngLevelCbo3 = Value
		End Set
	End Property

	'------------------------------------------------------------------------------------------------------------
	
End Class
