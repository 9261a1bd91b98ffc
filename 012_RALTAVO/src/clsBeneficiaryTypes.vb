' Wraps a Visual Basic Collection of clsBeneficiaryType objects. Add creates each item, stores it
' under an optional key and returns it so the caller can fill its properties. Item, Remove and
' Count pass their work straight to the inner collection, which is one-based.
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices

<ProgId("clsTempHolMaint_NET.clsBeneficiaryTypes")> _
Public Class clsBeneficiaryTypes

	'=======================================================================
	'clsBeneficiaryTypes
	'
	'Collection class for clsBeneficiaryType.
	'=======================================================================
    Private Const mstr_MODULE_NAME As String = "clsBeneficiaryTypes"

    Private mcolBeneficiaryType As VB.Collection

    ''' <summary>
    ''' Returns the inner collection itself, so callers can add or remove entries directly without
    ''' going through Add.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As VB.Collection
        Get
            CollectionObj = mcolBeneficiaryType
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsBeneficiaryType
        On Error GoTo ErrorHandler

        Dim lobjBeneficiaryType As clsBeneficiaryType

        lobjBeneficiaryType = New clsBeneficiaryType

        ' Len gives 0 for both "" and Nothing, so either one stores the item without a key. Any
        ' other string must be unique, because a duplicate key makes Collection.Add raise an
        ' error.
        If Len(vstrKey) = 0 Then
            mcolBeneficiaryType.Add(lobjBeneficiaryType)
        Else
            mcolBeneficiaryType.Add(lobjBeneficiaryType, vstrKey)
        End If
        Add = lobjBeneficiaryType
        lobjBeneficiaryType = Nothing

        Exit Function
' An error whose Source is this assembly gets "clsBeneficiaryTypes.Add" as its Source. Errors from
' elsewhere keep their own Source. Either way the error is raised again to the caller.
ErrorHandler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsBeneficiaryTypes.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Takes a one-based index or a string key. An index out of range, or a key that is not
    ''' present, raises an error from the collection.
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
        Dim lintCount As Integer

        ' Removal runs from the end, so the indexes still to be removed stay valid. With 3 items
        ' it removes 3, then 2, then 1.
        For lintCount = mcolBeneficiaryType.Count To 1 Step -1
            mcolBeneficiaryType.Remove(lintCount)
        Next lintCount

    End Sub

	Private Sub Class_Initialize_Renamed()
		mcolBeneficiaryType = New VB.Collection
	End Sub
	''' <summary>
	''' The collection must be created here, or every other member would act on Nothing.
	''' </summary>
	Public Sub New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		
		Clear()
		mcolBeneficiaryType = Nothing
	End Sub
End Class
