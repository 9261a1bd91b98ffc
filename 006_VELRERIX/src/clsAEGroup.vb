''' <summary>
''' Holds one group record as private fields behind plain get/set properties: Long keys and status
''' values, and String name and reference text. No setter validates or converts its value. Unset
''' Long properties read as 0 and unset String properties read as Nothing.
''' </summary>
Public Class clsAEGroup

    Private Const mstr_MODULE_NAME As String = "clsAEGroup"
    Private mlngPKAEGroup As Long
    Private mstrAEGroup As String
    Private mlngFKCompany As Long
    Private mstrNestGroupReference As String
    Private mlngWPKAEGroup As Long
    Private mlngWFKCompany As Long
    Private mlngenmPortalStatus As Long

    Public Property PKAEGroup() As Long
        Get
            PKAEGroup = mlngPKAEGroup
        End Get
        Set(ByVal value As Long)
            mlngPKAEGroup = value
        End Set
    End Property
    Public Property AEGroup() As String
        Get
            AEGroup = mstrAEGroup
        End Get
        Set(ByVal value As String)
            mstrAEGroup = value
        End Set
    End Property
    Public Property FKCompany() As Long
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal value As Long)
            mlngFKCompany = value
        End Set
    End Property
    Public Property NestGroupReference() As String
        Get
            NestGroupReference = mstrNestGroupReference
        End Get
        Set(ByVal value As String)
            mstrNestGroupReference = value
        End Set
    End Property
    ''' <summary>
    ''' WPKPortalAEGroup reads and writes the field mlngWPKAEGroup, so the property name and the
    ''' field name differ; anyone searching for one should also look for the other.
    ''' </summary>
    Public Property WPKPortalAEGroup() As Long
        Get
            WPKPortalAEGroup = mlngWPKAEGroup
        End Get
        Set(ByVal value As Long)
            mlngWPKAEGroup = value
        End Set
    End Property
    Public Property WFKCompany() As Long
        Get
            WFKCompany = mlngWFKCompany
        End Get
        Set(ByVal value As Long)
            mlngWFKCompany = value
        End Set
    End Property
    ''' <summary>
    ''' enmPortalStatus accepts any Long without a range check.
    ''' </summary>
    Public Property enmPortalStatus() As Long
        Get
            enmPortalStatus = mlngenmPortalStatus
        End Get
        Set(ByVal value As Long)
            mlngenmPortalStatus = value
        End Set
    End Property

End Class
