' Keeps clsReport objects in a Visual Basic Collection created by the constructor. Add creates a
' new clsReport with its parameterless constructor, stores it with or without a key and returns
' it. Item, Count and Remove pass through to the collection, and Clear empties it from the last
' position back. CollectionObj exposes that same Collection object.
Option Explicit On

Imports System.Runtime.InteropServices

<ProgId("clsReports_NET.clsReports")> Public Class clsReports
    
    Const mstr_MODULE_NAME As String = "clsReports"
    
    Private mcolReport As Collection
    
    Public ReadOnly Property CollectionObj() As Collection
        Get
            
            CollectionObj = mcolReport
            
        End Get
    End Property
    
    Public Function Add(Optional ByVal vstrKey As String = "") As clsReport
        
        On Error GoTo LocalErr
        
        Dim objNewMember As clsReport
        
        objNewMember = New clsReport
        
        If Len(vstrKey) = 0 Then
            
            mcolReport.Add(objNewMember)
            
        Else
            
            mcolReport.Add(objNewMember, vstrKey)
            
        End If
        
        Add = objNewMember
        
        objNewMember = Nothing
        
        Exit Function
        
LocalErr:
        With Err
            ' The Source is renamed to clsReports.Add only when it equals this assembly's name,
            ' which tells the caller which method failed and leaves any other Source as it was.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsReports.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        
        
    End Function
    
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsReport
        Get
            ' Accepts either a 1-based position or a key string; a key match ignores case.
            Item = mcolReport.Item(vvntIndexOrKey)
        End Get
    End Property
    
    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolReport.Count
        End Get
    End Property
    
    Public Sub Remove(vvntIndexOrKey As Object)
        mcolReport.Remove(vvntIndexOrKey)
    End Sub
    
    Public Sub Clear()
        Dim lngCounter As Integer
        
        For lngCounter = mcolReport.Count To 1 Step -1
            mcolReport.Remove(lngCounter)
        Next lngCounter
        
    End Sub
    
    Private Sub Class_Initialize_Renamed()
        mcolReport = New Collection
    End Sub
    
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
    
    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolReport = Nothing
    End Sub
    
End Class
