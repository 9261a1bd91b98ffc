''' <summary>
''' Holds one audit entry as private fields behind plain get/set properties. It has Integer keys for
''' the entry, company and employee, separate Date values for DateChanged and TimeChanged, String
''' text for the change description and old and new values, and a Boolean Processing flag. Setters
''' store their argument unchanged, and nothing ties the properties to each other. clsAudits.Add
''' creates these entries empty for the caller to fill in.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsAudit_NET.clsAudit")> _
Public Class clsAudit

    Private Const mstr_MODULE_NAME As String = "clsAudit"
    ''' <summary>
    ''' The key fields are Integer, a 32-bit type despite the mlng prefix, so assigning a Long
    ''' outside that range raises an overflow error.
    ''' </summary>
    Private mlngPKAudit As Integer
    Private mlngFKCompany As Integer
    Private mlngFKEmployee As Integer
    Private mdtmDateChanged As Date
    ''' <summary>
    ''' TimeChanged is a full Date like DateChanged. This class neither strips the date part from it
    ''' nor combines the two, so callers decide what each one holds.
    ''' </summary>
    Private mdtmTimeChanged As Date
    Private mstrChangeDescription As String
    ''' <summary>
    ''' OldValue and NewValue are free text: callers must turn values of other types into strings,
    ''' and either may be Nothing when unset.
    ''' </summary>
    Private mstrOldValue As String
    Private mstrNewValue As String
    Private mblnProcessing As Boolean
    
    Public Property PKAudit() As Integer
        Get
            PKAudit = mlngPKAudit
        End Get
        Set(ByVal lngPKAudit_in As Integer)
            mlngPKAudit = lngPKAudit_in

        End Set
    End Property
     
    Public Property FKCompany() As Integer
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal lngFKCompany_in As Integer)
            mlngFKCompany = lngFKCompany_in

        End Set
    End Property
    
    Public Property FKEmployee() As Integer
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(ByVal lngFKEmployee_in As Integer)
            mlngFKEmployee = lngFKEmployee_in

        End Set
    End Property
    
    
    Public Property DateChanged() As Date
        Get
            DateChanged = mdtmDateChanged
        End Get
        Set(ByVal dtmDateChanged_in As Date)
            mdtmDateChanged = dtmDateChanged_in

        End Set
    End Property
    
    
    Public Property TimeChanged() As Date
        Get
            TimeChanged = mdtmTimeChanged
        End Get
        Set(ByVal dtmTimeChanged_in As Date)
            mdtmTimeChanged = dtmTimeChanged_in

        End Set
    End Property
    
    
    Public Property ChangeDescription() As String
        Get
            ChangeDescription = mstrChangeDescription
        End Get
        Set(ByVal strChangeDescription_in As String)
            mstrChangeDescription = strChangeDescription_in

        End Set
    End Property
    
    
    Public Property OldValue() As String
        Get
            OldValue = mstrOldValue
        End Get
        Set(ByVal strOldValue_in As String)
            mstrOldValue = strOldValue_in

        End Set
    End Property
    
    
    Public Property NewValue() As String
        Get
            NewValue = mstrNewValue
        End Get
        Set(ByVal strNewValue_in As String)
            mstrNewValue = strNewValue_in

        End Set
    End Property
    
    
    Public Property Processing() As Boolean
        Get
            Processing = mblnProcessing
        End Get
        Set(ByVal blnProcessing_in As Boolean)
            mblnProcessing = blnProcessing_in

        End Set
    End Property
    
    

End Class
