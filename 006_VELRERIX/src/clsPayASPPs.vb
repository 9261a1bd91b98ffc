Option Strict Off
Option Explicit On

Public Class clsPayASPPs
    Private Const mstr_MODULE_NAME As String = "clsPayASPPs"

    Private mcolPayASPP As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolPayASPP
        End Get
    End Property

    ''' <summary>
    ''' Returns the same object it stores, so values set on the result are what later Item calls
    ''' see. Without a key the record is reachable only by its 1-based position.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsPayASPP
        On Error GoTo Err_Renamed

        Dim mobjPayASPP As clsPayASPP
        mobjPayASPP = New clsPayASPP

        If Len(vstrKey) = 0 Then
            mcolPayASPP.Add(mobjPayASPP)
        Else
            mcolPayASPP.Add(mobjPayASPP, vstrKey)
        End If

        'UPGRADE_NOTE: Object Add() may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        Add = mobjPayASPP
        'UPGRADE_NOTE: Object mobjPayASPP may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mobjPayASPP = Nothing

        Exit Function
Err_Renamed:
        With Err
            ' Only an error whose Source is exactly the assembly name keeps it. Any other Source,
            ' including one already naming a method, is replaced with this method's name before
            ' the re-raise.
            If .Source <> My.Application.Info.AssemblyName Then .Source = My.Application.Info.AssemblyName & ".clsPayASPPs.Add"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPayASPP
        Get
            Item = CType(mcolPayASPP.Item(vvntIndexOrKey), clsPayASPP)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolPayASPP.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolPayASPP.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim lngCounter As Integer

        For lngCounter = mcolPayASPP.Count To 1 Step -1
            mcolPayASPP.Remove(lngCounter)
        Next lngCounter

    End Sub

    Private Sub Class_Initialize_Renamed()

        mcolPayASPP = New Collection

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()

        Call Clear()

        'UPGRADE_NOTE: Object mcolPayASPP may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mcolPayASPP = Nothing

    End Sub

    ''' <summary>
    ''' Runs only when the garbage collector finalizes this object, so items stay held until then
    ''' unless Clear is called first.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub

End Class
