' Holds one tax district record: an integer key, the district text and a description, each a
' read/write property backed by a private field. No logic runs on get or set. clsTaxDistricts.Add
' creates instances in its collection and returns them for the caller to fill.
Imports System.Runtime.InteropServices
''' <summary>
''' COM clients can create the class by this ProgId once the assembly is registered for COM interop;
''' the attribute comes from the InteropServices import above.
''' </summary>
<ProgId("clsTaxDistrict_NET.clsTaxDistrict")>
Public Class clsTaxDistrict

    '---------------------------------------------------------------
    'Class:        clsTaxDistrict
    'Description:  Tax District Class (middle tier)
    '---------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------------------------------------

#Region " Constants "
    'Module name
    Private Const mstr_MODULE_NAME As String = "clsTaxDistrict"

#End Region

#Region " Variables "
    Private mlngPKTaxDistrict As Integer
    ''' <summary>
    ''' TaxDistrict and Description are separate strings; neither is derived from the other, and
    ''' both are Nothing until set.
    ''' </summary>
    Private mstrTaxDistrict As String
    Private mstrDescription As String
#End Region

#Region " Methods "

#End Region

#Region " Properties "
    Public Property PKTaxDistrict() As Integer

        '---------------------------------------------------------------
        'Property:     PKTaxDistrict
        'Type:         Integer
        'Accepts:      lngNewValue (integer)
        '---------------------------------------------------------------

        Get
            PKTaxDistrict = mlngPKTaxDistrict
        End Get
        Set(lngNewValue As Integer)
            mlngPKTaxDistrict = lngNewValue
        End Set
    End Property

    ''' <summary>
    ''' No format or length check is applied to the district text; it is returned exactly as stored.
    ''' </summary>
    Public Property TaxDistrict() As String

        '---------------------------------------------------------------
        'Property:     TaxDistrict
        'Type:         string
        'Accepts:      strNewValue (Tax District)
        '---------------------------------------------------------------

        Get
            TaxDistrict = mstrTaxDistrict
        End Get
        Set(strNewValue As String)
            mstrTaxDistrict = strNewValue
        End Set
    End Property

    Public Property Description() As String
        '---------------------------------------------------------------
        'Property:     Description
        'Type:         string
        'Accepts:      strNewValue (Description of tax district)
        '---------------------------------------------------------------

        Get
            Description = mstrDescription
        End Get
        Set(strNewValue As String)
            mstrDescription = strNewValue
        End Set
    End Property

#End Region

End Class
