' Wraps a Visual Basic Collection of clsBeneficiary objects. Add builds each new beneficiary,
' stores it with or without a key, and returns it for the caller to fill. Lookup, removal and
' counting go straight to the inner one-based collection.
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices

<ProgId("clsTempHolMaint_NET.clsBeneficiarys")> _
Public Class clsBeneficiarys

	'=======================================================================
	'clsBeneficiarys
	'
	'Collection class for clsBeneficiary.
	'=======================================================================
    Private Const mstr_MODULE_NAME As String = "clsBeneficiarys"

    Private mcolBeneficiary As VB.Collection

    ''' <summary>
    ''' Hands out the inner collection itself, not a copy, so changes made through it show up in
    ''' this wrapper.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As VB.Collection
        Get
            CollectionObj = mcolBeneficiary
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsBeneficiary
        On Error GoTo ErrorHandler

        Dim lobjBeneficiary As clsBeneficiary

        lobjBeneficiary = New clsBeneficiary

        ' An empty or Nothing key stores the item unkeyed. A key already in use makes
        ' Collection.Add raise an error, which goes to ErrorHandler.
        If Len(vstrKey) = 0 Then
            mcolBeneficiary.Add(lobjBeneficiary)
        Else
            mcolBeneficiary.Add(lobjBeneficiary, vstrKey)
        End If
        Add = lobjBeneficiary
        lobjBeneficiary = Nothing

        Exit Function
' The Source is renamed to "clsBeneficiarys.Add" only when it equals this assembly's name. The
' error is then raised again with the same number and description.
ErrorHandler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsBeneficiarys.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Index values start at 1. A missing key or an out-of-range index raises an error, not
    ''' Nothing.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsBeneficiary
        Get
            Item = mcolBeneficiary.Item(vvntIndexOrKey)
        End Get
    End Property
    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolBeneficiary.Count
        End Get
    End Property
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolBeneficiary.Remove(vvntIndexOrKey)
    End Sub
    Public Sub Clear()
        Dim lintCount As Integer

        ' Counting down means each removal leaves the lower indexes unchanged. Counting up would
        ' skip items as the later ones shift down.
        For lintCount = mcolBeneficiary.Count To 1 Step -1
            mcolBeneficiary.Remove(lintCount)
        Next lintCount

    End Sub

	Private Sub Class_Initialize_Renamed()
		mcolBeneficiary = New VB.Collection
	End Sub
	''' <summary>
	''' Creates the empty collection that every other member relies on.
	''' </summary>
	Public Sub New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		
		Clear()
		mcolBeneficiary = Nothing
	End Sub
End Class
