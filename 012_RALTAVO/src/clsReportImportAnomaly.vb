''' <summary>
''' Holds one import anomaly report row: batch and sequence numbers, the employee and staff number
''' as text, the anomaly text and a user key. Each property stores and returns its field unchanged,
''' with no checks. clsReportImportAnomalys.Add creates instances and keeps them in a
''' Microsoft.VisualBasic.Collection, keyed when a non-empty key is given. A repeated key makes that
''' Add raise an error.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsReportImportAnomaly_NET.clsReportImportAnomaly")> _
Public Class clsReportImportAnomaly
	
	'------------------------------------------------------------------------------------------------------------
	'   NOT APPLICABLE
	'
	'   ˁ CLASS VERSION 4.1.4.0
	'
	'   ESTABLISHMENT CLASS MODULE
	'
	'------------------------------------------------------------------------------------------------------------
	
	Const mstr_MODULE_NAME As String = "clsReportImportAnomaly"
	
	'------------------------------------------------------------------------------------------------------------
	
	' OBJECT PROPERTIES
	
	Private mlngPKReportImportAnomaly As Integer
	''' <summary>
	''' The Integer fields hold values up to 2147483647, so assigning a larger Long raises
	''' OverflowException.
	''' </summary>
	Private mlngBatchCode As Integer
	Private mlngSequenceNumber As Integer
	Private mstrEmployee As String
	''' <summary>
	''' StaffNumber is text, so leading zeros such as those in "00123" are kept, which a numeric
	''' field would drop.
	''' </summary>
	Private mstrStaffNumber As String
	''' <summary>
	''' Anomaly is free text and stays Nothing until it is set.
	''' </summary>
	Private mstrAnomaly As String
	Private mlngFKUser As Integer
	
	'------------------------------------------------------------------------------------------------------------
	
	Public Property PKReportImportAnomaly() As Integer
		Get 
			PKReportImportAnomaly = mlngPKReportImportAnomaly
		End Get
		Set 
			mlngPKReportImportAnomaly = Value
		End Set
	End Property

	Public Property BatchCode() As Integer
		Get 
			BatchCode = mlngBatchCode
		End Get
		Set 
			mlngBatchCode = Value
		End Set
	End Property

	Public Property SequenceNumber() As Integer
		Get 
			SequenceNumber = mlngSequenceNumber
		End Get
		Set 
			mlngSequenceNumber = Value
		End Set
	End Property

	Public Property Employee() As String
		Get 
			Employee = mstrEmployee
		End Get
		Set 
			mstrEmployee = Value
		End Set
	End Property

	Public Property StaffNumber() As String
		Get 
			StaffNumber = mstrStaffNumber
		End Get
		Set 
			mstrStaffNumber = Value
		End Set
	End Property

	Public Property Anomaly() As String
		Get 
			Anomaly = mstrAnomaly
		End Get
		Set 
			mstrAnomaly = Value
		End Set
	End Property

	Public Property FKUser() As Integer
		Get 
			FKUser = mlngFKUser
		End Get
		Set 
			mlngFKUser = Value
		End Set
	End Property

	'------------------------------------------------------------------------------------------------------------
	
End Class
