' Keeps clsBeneficiaryType objects in a Visual Basic Collection that the constructor creates. Add
' makes each member and stores it. Item, Count and Remove pass straight through to that
' Collection, and Clear empties it. Add sets no properties, so callers fill them in on the
' reference Add returns, which is the same object the Collection holds. Positions are 1-based and
' shift down after each removal.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsBeneficiaryTypes")> Public Class clsBeneficiaryTypes

    Private mcolBeneficiaryType As Collection

    Private Const mstr_MODULE_NAME As String = "clsBeneficiaryTypes"

    ''' <summary>
    ''' Hands out the internal Collection itself, so enumerating it or changing it acts on these
    ''' same members.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolBeneficiaryType
        End Get
    End Property

    ''' <summary>
    ''' With an empty key the member is stored without one and can be reached only by position; a
    ''' key already in use makes Collection.Add raise, and the handler passes that error on with
    ''' nothing added.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsBeneficiaryType

        On Error GoTo ErrHandler

        'NEW OBJECT
        Dim pobjNewMember As New clsBeneficiaryType

        'SET PROPERTY DEFAULTS
        'New Member does not have defaults at this level

        'USER SUPPLIED KEY
        If Len(vstrKey) = 0 Then
            mcolBeneficiaryType.Add(pobjNewMember)
        Else
            mcolBeneficiaryType.Add(pobjNewMember, vstrKey)
        End If

        'RETURN CREATED OBJECT
        Add = pobjNewMember

        'UPGRADE_NOTE: Object pobjNewMember may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        pobjNewMember = Nothing

        Exit Function

ErrHandler:

        ' An error whose Source equals the assembly name is tagged with this method's name, then
        ' raised again with its original number and description.
        Dim lerr As ErrObject : lerr = Err
        With lerr
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsBeneficiaryTypes.Add"
            End If
            .Raise(.Number, .Source, .Description)
        End With
        lerr = Nothing
    End Function

    ''' <summary>
    ''' An Integer argument picks a 1-based position and a String picks a key; a missing key or an
    ''' out-of-range position raises from the Collection.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsBeneficiaryType
        Get
            Item = mcolBeneficiaryType.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolBeneficiaryType.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)

        mcolBeneficiaryType.Remove(vvntIndexOrKey)

    End Sub

    Public Sub Clear()

        Dim p As Integer

        ' Counts down so each index still exists when it is removed: with 3 members it removes 3,
        ' then 2, then 1. An empty collection skips the loop.
        For p = mcolBeneficiaryType.Count To 1 Step -1
            mcolBeneficiaryType.Remove(p)
        Next p


    End Sub

    Private Sub Class_Initialize_Renamed()

        mcolBeneficiaryType = New Collection

    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()

        ' * OBJECT CLEAN UP
        Clear()

        mcolBeneficiaryType = Nothing

    End Sub
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub
End Class
