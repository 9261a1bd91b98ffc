' Holds one record's values as a plain in-memory object. Each public property reads or writes one
' private field, with no checks, conversions or side effects, so a caller reads back exactly what
' it assigned. Instances are made with the default constructor, as clsCompanyAELetterss.Add does,
' and then filled one property at a time. No property depends on another, so the order of
' assignment does not matter.
Option Strict Off
Option Explicit On

Imports System
Imports System.Runtime.InteropServices
Imports ADODB
Imports NORSAVELDA

''' <summary>
''' The ProgId attribute sets the name COM clients use to find this class once the assembly is
''' registered for COM. Renaming it breaks late-bound callers that create the object by that name.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsCompanyAELetters")> Public Class clsCompanyAELetters
    '---------------------------------------------------------------------------------------
    ' Module : clsCompanyAELetters
    ' DateTime : 21/09/2016 15:55
    ' Purpose : Data class for table tblCompanyAELetters
    '---------------------------------------------------------------------------------------
    Private Const mstr_MODULE_NAME As String = "clsCompanyAELetters"

    ''' <summary>
    ''' The seven Long fields are 64-bit and start at 0 until set, so a stored 0 cannot be told
    ''' apart from a value that was never assigned.
    ''' </summary>
    Private mlngPKCompanyAELetters As Long
    Private mlngFKPensionFund As Long
    Private mlngFKCompany As Long
    Private mlngFKGeneralAEQueries As Long
    Private mlngFKSignatoryAELetters As Long
    Private mlngFKEmpOptOut As Long
    Private mlngFKEmpOptIn As Long
    ''' <summary>
    ''' Boolean fields start as False, so a newly added object reads as every option switched off
    ''' until a caller sets them.
    ''' </summary>
    Private mblnApplyDCPhasing As Boolean
    ''' <summary>
    ''' String fields start as Nothing, not an empty string. VB functions such as Len treat both
    ''' alike, but calling a .NET String method on an unset value throws NullReferenceException.
    ''' </summary>
    Private mstrHowToOptOut As String
    Private mstrHowToOptInNewEmp As String
    Private mblnEmpRejoinOnceIn12months As Boolean
    Private mblnEmailLettersToEmployees As Boolean

    Property PKCompanyAELetters() As Long
        Get
            PKCompanyAELetters = mlngPKCompanyAELetters
        End Get
        Set(ByVal lngNewValue As Long)
            mlngPKCompanyAELetters = lngNewValue
        End Set
    End Property

    Property FKPensionFund() As Long
        Get
            FKPensionFund = mlngFKPensionFund
        End Get
        Set(ByVal lngNewValue As Long)
            mlngFKPensionFund = lngNewValue
        End Set
    End Property

    Property FKCompany() As Long
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal lngNewValue As Long)
            mlngFKCompany = lngNewValue
        End Set
    End Property

    Property FKGeneralAEQueries() As Long
        Get
            FKGeneralAEQueries = mlngFKGeneralAEQueries
        End Get
        Set(ByVal lngNewValue As Long)
            mlngFKGeneralAEQueries = lngNewValue
        End Set
    End Property

    Property FKSignatoryAELetters() As Long
        Get
            FKSignatoryAELetters = mlngFKSignatoryAELetters
        End Get
        Set(ByVal lngNewValue As Long)
            mlngFKSignatoryAELetters = lngNewValue
        End Set
    End Property

    Property FKEmpOptOut() As Long
        Get
            FKEmpOptOut = mlngFKEmpOptOut
        End Get
        Set(ByVal lngNewValue As Long)
            mlngFKEmpOptOut = lngNewValue
        End Set
    End Property

    Property FKEmpOptIn() As Long
        Get
            FKEmpOptIn = mlngFKEmpOptIn
        End Get
        Set(ByVal lngNewValue As Long)
            mlngFKEmpOptIn = lngNewValue
        End Set
    End Property

    Property ApplyDCPhasing() As Boolean
        Get
            ApplyDCPhasing = mblnApplyDCPhasing
        End Get
        Set(ByVal NewValue As Boolean)
            mblnApplyDCPhasing = NewValue
        End Set
    End Property

    Property HowToOptOut() As String
        Get
            HowToOptOut = mstrHowToOptOut
        End Get
        Set(ByVal strNewValue As String)
            mstrHowToOptOut = strNewValue
        End Set
    End Property

    Property HowToOptInNewEmp() As String
        Get
            HowToOptInNewEmp = mstrHowToOptInNewEmp
        End Get
        Set(ByVal strNewValue As String)
            mstrHowToOptInNewEmp = strNewValue
        End Set
    End Property

    Property EmpRejoinOnceIn12months() As Boolean
        Get
            EmpRejoinOnceIn12months = mblnEmpRejoinOnceIn12months
        End Get
        Set(ByVal NewValue As Boolean)
            mblnEmpRejoinOnceIn12months = NewValue
        End Set
    End Property

    Property EmailLettersToEmployees() As Boolean
        Get
            EmailLettersToEmployees = mblnEmailLettersToEmployees
        End Get
        Set(ByVal NewValue As Boolean)
            mblnEmailLettersToEmployees = NewValue
        End Set
    End Property

End Class
