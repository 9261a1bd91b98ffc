' Holds one P46ExPat declaration record for an employee as plain properties whose setters store
' values unchanged and whose getters return them, created and held by clsP46ExPatDeclarations.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
<ProgId("clsP46ExPatDeclaration_NET.clsP46ExPatDeclaration")> Public Class clsP46ExPatDeclaration

    Private Const mstr_MODULE_NAME As String = "clsP46ExPatDeclaration"

    ''' <summary>
    ''' The key and employee fields are Integer and start at 0 until assigned.
    ''' </summary>
    Private mlngPKP46ExPatDeclaration As Integer
    Private mlngFKEmployee As Integer
    ''' <summary>
    ''' EUCommonWealthCitizen, SLoan and EPM6Scheme start False and are independent; setting one
    ''' does not change the others.
    ''' </summary>
    Private mblnEUCommonWealthCitizen As Boolean
    ''' <summary>
    ''' Statement is free text kept as assigned; it starts as Nothing, not an empty string.
    ''' </summary>
    Private mstrStatement As String
    Private mblnSLoan As Boolean
    Private mblnEPM6Scheme As Boolean
    ''' <summary>
    ''' Because Date is a value type it cannot be Nothing; an unset StartDate reads as
    ''' Date.MinValue, midnight on 1 January of year 1.
    ''' </summary>
    Private mdtmStartDate As Date
    ''' <summary>
    ''' Status, error and correlation ID are three separate strings that nothing here keeps in step,
    ''' so updating one leaves the others as they were.
    ''' </summary>
    Private mstrP46ExPatStatus As String
    Private mstrP46ExPatError As String
    Private mstrP46ExPatCorrelationID As String

    Public Property PKP46ExPatDeclaration() As Integer
        Get
            PKP46ExPatDeclaration = mlngPKP46ExPatDeclaration
        End Get
        Set(ByVal vlngNewValue As Integer)
            mlngPKP46ExPatDeclaration = vlngNewValue
        End Set
    End Property

    Public Property FKEmployee() As Integer
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(ByVal vlngNewValue As Integer)
            mlngFKEmployee = vlngNewValue
        End Set
    End Property

    Public Property EUCommonWealthCitizen() As Boolean
        Get
            EUCommonWealthCitizen = mblnEUCommonWealthCitizen
        End Get
        Set(ByVal vblnNewValue As Boolean)
            mblnEUCommonWealthCitizen = vblnNewValue
        End Set
    End Property

    Public Property Statement() As String
        Get
            Statement = mstrStatement
        End Get
        Set(ByVal vstrNewValue As String)
            mstrStatement = vstrNewValue
        End Set
    End Property

    Public Property SLoan() As Boolean
        Get
            SLoan = mblnSLoan
        End Get
        Set(ByVal vblnNewValue As Boolean)
            mblnSLoan = vblnNewValue
        End Set
    End Property

    Public Property EPM6Scheme() As Boolean
        Get
            EPM6Scheme = mblnEPM6Scheme
        End Get
        Set(ByVal vblnNewValue As Boolean)
            mblnEPM6Scheme = vblnNewValue
        End Set
    End Property

    ''' <summary>
    ''' The setter keeps the time of day as well as the date; nothing strips it.
    ''' </summary>
    Public Property StartDate() As Date
        Get
            StartDate = mdtmStartDate
        End Get
        Set(ByVal vdtmNewValue As Date)
            mdtmStartDate = vdtmNewValue
        End Set
    End Property

    Public Property P46ExPatStatus() As String
        Get
            P46ExPatStatus = mstrP46ExPatStatus
        End Get
        Set(ByVal vstrNewValue As String)
            mstrP46ExPatStatus = vstrNewValue
        End Set
    End Property

    Public Property P46ExPatError() As String
        Get
            P46ExPatError = mstrP46ExPatError
        End Get
        Set(ByVal vstrNewValue As String)
            mstrP46ExPatError = vstrNewValue
        End Set
    End Property

    Public Property P46ExPatCorrelationID() As String
        Get
            P46ExPatCorrelationID = mstrP46ExPatCorrelationID
        End Get
        Set(ByVal vstrNewValue As String)
            mstrP46ExPatCorrelationID = vstrNewValue
        End Set
    End Property
End Class
