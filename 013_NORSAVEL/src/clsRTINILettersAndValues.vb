' Holds one record made of a code letter and a set of Double amounts. Each value sits in its own
' private field and is read or written through a property with no checks, rounding or derived
' values. Instances are created and handed out by clsRTINILettersAndValuess.Add for callers to
' fill in. Every amount starts at 0 and the letter at Nothing until a caller sets it, so a freshly
' added record reads as all zeros.
Option Strict Off
Option Explicit On
Public Class clsRTINILettersAndValues
    Private Const mstr_MODULE_NAME As String = "clsRTINILettersAndValues"
    ''' <summary>
    ''' Stored exactly as given, with no check on length or case, so any comparison made elsewhere
    ''' sees whatever the caller wrote.
    ''' </summary>
    Private mstrNICodeLetter As String
    Private mdblPaySubjectToNIC As Double
    ''' <summary>
    ''' Each YTD field is independent of its period partner (PaySubjectToNIC, TotalEmpNIC,
    ''' EmpeeContribns). Setting one never changes the other, so callers must supply both.
    ''' </summary>
    Private mdblGrossEarningsForNICsYTD As Double
    Private mdblAtLEL As Double
    Private mdblLELtoPT As Double
    Private mdblPTtoUAP As Double
    Private mdblUAPtoUEL As Double
    Private mdblTotalEmpNIC As Double
    Private mdblTotalEmpNICYTD As Double
    Private mdblEmpeeContribns As Double
    Private mdblEmpeeContribnsYTD As Double
    ''' <summary>
    ''' PTtoUEL is held in its own field rather than computed from PTtoUAP and UAPtoUEL, so nothing
    ''' keeps it equal to their sum. A caller that sets the two parts must also set this one if it
    ''' will be read later.
    ''' </summary>
    Private mdblPTtoUEL As Double

    Public Property NICodeLetter() As String
        Set(value As String)
            mstrNICodeLetter = value
        End Set
        Get
            NICodeLetter = mstrNICodeLetter
        End Get
    End Property

    Public Property PaySubjectToNIC() As Double
        Set(value As Double)
            mdblPaySubjectToNIC = value
        End Set
        Get
            PaySubjectToNIC = mdblPaySubjectToNIC
        End Get
    End Property

    Public Property GrossEarningsForNICsYTD() As Double
        Set(value As Double)
            mdblGrossEarningsForNICsYTD = value
        End Set
        Get
            GrossEarningsForNICsYTD = mdblGrossEarningsForNICsYTD
        End Get
    End Property

    Public Property AtLEL() As Double
        Set(value As Double)
            mdblAtLEL = value
        End Set
        Get
            AtLEL = mdblAtLEL
        End Get
    End Property

    Public Property LELtoPT() As Double
        Set(value As Double)
            mdblLELtoPT = value
        End Set
        Get
            LELtoPT = mdblLELtoPT
        End Get
    End Property

    Public Property PTtoUAP() As Double
        Set(value As Double)
            mdblPTtoUAP = value
        End Set
        Get
            PTtoUAP = mdblPTtoUAP
        End Get
    End Property

    Public Property UAPtoUEL() As Double
        Set(value As Double)
            mdblUAPtoUEL = value
        End Set
        Get
            UAPtoUEL = mdblUAPtoUEL
        End Get
    End Property

    Public Property PTtoUEL() As Double
        Set(value As Double)
            mdblPTtoUEL = value
        End Set
        Get
            PTtoUEL = mdblPTtoUEL
        End Get
    End Property

    Public Property TotalEmpNIC() As Double
        Set(value As Double)
            mdblTotalEmpNIC = value
        End Set
        Get
            TotalEmpNIC = mdblTotalEmpNIC
        End Get
    End Property

    Public Property TotalEmpNICYTD() As Double
        Set(value As Double)
            mdblTotalEmpNICYTD = value
        End Set
        Get
            TotalEmpNICYTD = mdblTotalEmpNICYTD
        End Get
    End Property

    Public Property EmpeeContribns() As Double
        Set(value As Double)
            mdblEmpeeContribns = value
        End Set
        Get
            EmpeeContribns = mdblEmpeeContribns
        End Get
    End Property

    Public Property EmpeeContribnsYTD() As Double
        Set(value As Double)
            mdblEmpeeContribnsYTD = value
        End Set
        Get
            EmpeeContribnsYTD = mdblEmpeeContribnsYTD
        End Get
    End Property

End Class
