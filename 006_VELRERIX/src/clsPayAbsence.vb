' Holds one pay absence record. The record has its own key, a link to a pay record and to an
' employee absence, start and end dates, hours, an authorised flag and a description. Each
' property reads or writes its own backing field with no checks, so nothing stops an end date
' before the start date or negative hours.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices

''' <summary>
''' The ProgId attribute gives COM clients this name for creating the class.
''' </summary>
<ProgId("clsPayAbsence_NET.clsPayAbsence")> Public Class clsPayAbsence
	
	Private Const mstr_MODULE_NAME As String = "clsPayAbsence"
	
	Private mlngPKPayAbsence As Integer
    Private mlngFKPay As Integer
    ''' <summary>
    ''' Until set, each date holds Date's default value, midnight on January 1 of year 1, rather
    ''' than Nothing.
    ''' </summary>
    Private mdtmAbsenceStartDate As Date
    Private mdtmAbsenceEndDate As Date
    Private mlngAbsenceHours As Integer
    Private mblnAbsenceAuthorised As Boolean
    ''' <summary>
    ''' Stays Nothing until a description is assigned.
    ''' </summary>
    Private mstrAbsenceDescription As String
    ''' <summary>
    ''' This key is a 64-bit Long, while the other keys are 32-bit Integer.
    ''' </summary>
    Private mlngFKEmployeeAbsence As Long
	
	
	Public Property PKPayAbsence() As Integer
		Get
			PKPayAbsence = mlngPKPayAbsence
		End Get
		Set(ByVal Value As Integer)
			mlngPKPayAbsence = Value
		End Set
	End Property
	
	
	Public Property FKPay() As Integer
		Get
			FKPay = mlngFKPay
		End Get
		Set(ByVal Value As Integer)
			mlngFKPay = Value
		End Set
	End Property
	
	
	Public Property AbsenceStartDate() As Date
		Get
			AbsenceStartDate = mdtmAbsenceStartDate
		End Get
		Set(ByVal Value As Date)
			mdtmAbsenceStartDate = Value
		End Set
	End Property
	
	
	Public Property AbsenceEndDate() As Date
		Get
			AbsenceEndDate = mdtmAbsenceEndDate
		End Get
		Set(ByVal Value As Date)
			mdtmAbsenceEndDate = Value
		End Set
	End Property
	
	
	Public Property AbsenceHours() As Integer
		Get
			AbsenceHours = mlngAbsenceHours
		End Get
		Set(ByVal Value As Integer)
			mlngAbsenceHours = Value
		End Set
	End Property
	
	
	Public Property AbsenceAuthorised() As Boolean
		Get
			AbsenceAuthorised = mblnAbsenceAuthorised
		End Get
		Set(ByVal Value As Boolean)
			mblnAbsenceAuthorised = Value
		End Set
	End Property
	
	
	Public Property AbsenceDescription() As String
		Get
			AbsenceDescription = mstrAbsenceDescription
		End Get
		Set(ByVal Value As String)
			mstrAbsenceDescription = Value
		End Set
	End Property

    Public Property FKEmployeeAbsence() As Long
        Get
            FKEmployeeAbsence = mlngFKEmployeeAbsence
        End Get
        Set(ByVal Value As Long)
            mlngFKEmployeeAbsence = Value
        End Set
    End Property

End Class
