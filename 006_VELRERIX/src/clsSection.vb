' Holds one section record: an integer key, a modifiable flag, a description and the section text,
' each passed straight to its field. clsSections.Add creates instances and returns them for the
' caller to fill.
Imports System.Runtime.InteropServices

''' <summary>
''' COM clients can create the class by this ProgId once the assembly is registered for COM interop.
''' </summary>
<ProgId("clsSection_NET.clsSection")>
Public Class clsSection

    '---------------------------------------------------------------
    'Class:        clsSection
    'Description:  Section Class (middle tier)
    '---------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------------------------------------

#Region " Constants "
    'Module name
    Private Const mstr_MODULE_NAME As String = "clsSection"

#End Region

#Region " Variables "
    ''' <summary>
    ''' PKSection is Integer (32-bit), while clsRTILog keeps its keys as Long.
    ''' </summary>
    Private mlngPKSection As Integer
    ''' <summary>
    ''' Starts False, so a new section reads as not modifiable until set; nothing in this class
    ''' consults the flag.
    ''' </summary>
    Private mblnModifiable As Boolean
    Private mstrDescription As String
    Private mstrSection As String
#End Region

#Region " Methods "

#End Region

#Region " Properties "

    Public Property PKSection() As Integer
        Get
            PKSection = mlngPKSection
        End Get
        Set(lngNewPKSection As Integer)
            mlngPKSection = lngNewPKSection
        End Set
    End Property

    Public Property Modifiable() As Boolean
        Get
            Modifiable = mblnModifiable
        End Get
        Set(blnNewModifiable As Boolean)
            mblnModifiable = blnNewModifiable
        End Set
    End Property

    Public Property Description() As String
        Get
            Description = mstrDescription
        End Get
        Set(strNewDescription As String)
            mstrDescription = strNewDescription
        End Set
    End Property

    Public Property Section() As String
        Get
            Section = mstrSection
        End Get
        Set(strNewSection As String)
            mstrSection = strNewSection
        End Set
    End Property

#End Region

End Class
