Option Strict Off
Option Explicit On

Imports System
Imports System.Runtime.InteropServices
Imports ADODB
Imports NORSAVELDA

''' <summary>
''' Keyed collection of clsCompanyExtension objects. Positions are 1-based.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsCompanyExtensions")> Public Class clsCompanyExtensions
    '---------------------------------------------------------------------------------------
    ' Module : clsCompanyExtensions
    ' DateTime : 23/09/2016 09:05
    ' Purpose : Collection class which holds the clsCompanyExtension objects
    '---------------------------------------------------------------------------------------
    Private Const mstr_MODULE_NAME As String = "clsCompanyExtensions"
    Private mcolCompanyExtension As Microsoft.VisualBasic.Collection
    ''' <summary>
    ''' This returns the inner collection itself, so objects added through it skip Add and still
    ''' count in Count.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Microsoft.VisualBasic.Collection
        Get
            CollectionObj = mcolCompanyExtension
        End Get
    End Property

    ' Add a clsCompanyExtension object to our collection, of the reference we specify
    Public Function Add(Optional ByVal vstrKey As String = "") As clsCompanyExtension
        ' An empty key adds the object unkeyed, reachable only by position. A duplicate key,
        ' matched ignoring case, raises before anything is added.
        On Error GoTo LocalErr
        Dim NewCompanyExtension As clsCompanyExtension
        NewCompanyExtension = New clsCompanyExtension

        If (Len(vstrKey) = 0) Then
            mcolCompanyExtension.Add(NewCompanyExtension)
        Else
            mcolCompanyExtension.Add(NewCompanyExtension, vstrKey)
        End If
        Add = NewCompanyExtension
        NewCompanyExtension = Nothing
        Exit Function
LocalErr:
        With Err
            ' Only errors sourced from this assembly are renamed to this method. The number and
            ' description are passed on unchanged.
            If (.Source = My.Application.Info.AssemblyName) Then
                .Source = "clsCompanyExtensions.Add"
            End If
            .Raise(Err.Number, .Source, .Description)
        End With
    End Function

    ' Return a clsCompanyExtension object reference from the collection
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompanyExtension
        Get
            ' The element is converted to clsCompanyExtension on return, so an object of another
            ' type put in through CollectionObj raises here.
            Item = mcolCompanyExtension.Item(vvntIndexOrKey)
        End Get
    End Property

    ' Return the number of objects in the collection
    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolCompanyExtension.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolCompanyExtension.Remove(vvntIndexOrKey)
        Exit Sub
    End Sub

    Public Sub Clear()
        Dim pintLoop As Integer
        ' Removing from the end down to 1 keeps every index valid when it is reached.
        For pintLoop = mcolCompanyExtension.Count To 1 Step -1
            Call mcolCompanyExtension.Remove(pintLoop)
        Next
    End Sub

    'UPGRADE_NOTE: Class_Initialize was upgraded to Class_Initialize_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub Class_Initialize_Renamed()
        mcolCompanyExtension = New Microsoft.VisualBasic.Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    'UPGRADE_NOTE: Class_Terminate was upgraded to Class_Terminate_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub Class_Terminate_Renamed()
        ' Clear the collection before this object terminates
        Clear()
        mcolCompanyExtension = Nothing
    End Sub
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub

End Class
