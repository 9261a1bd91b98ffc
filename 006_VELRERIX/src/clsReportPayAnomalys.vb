' Keeps clsReportPayAnomaly objects in a Visual Basic Collection that the constructor creates
' before any other member can run. Add makes each object, stores it under an optional key and
' returns it for filling. Item, Count and Remove go straight to the collection, and Clear removes
' all items from the last one back.
Option Explicit On

Imports System.Runtime.InteropServices

<ProgId("clsReportPayAnomalys_NET.clsReportPayAnomalys")> Public Class clsReportPayAnomalys
    
    Const mstr_MODULE_NAME As String = "clsReportPayAnomalys"
    
    Private mcolReportPayAnomaly As Collection
    
    Public ReadOnly Property CollectionObj() As Collection
        Get
            
            CollectionObj = mcolReportPayAnomaly
            
        End Get
    End Property
    
    ''' <summary>
    ''' Returns the new clsReportPayAnomaly already inside the collection, so properties the caller
    ''' sets afterwards are visible through Item without adding it again.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsReportPayAnomaly
        
        On Error GoTo LocalErr
        
        Dim objNewMember As clsReportPayAnomaly
        
        objNewMember = New clsReportPayAnomaly
        
        ' The length of the key decides between an unkeyed and a keyed Add. Keys must be unique,
        ' and a repeat raises an error that LocalErr passes on.
        If Len(vstrKey) = 0 Then
            
            mcolReportPayAnomaly.Add(objNewMember)
            
        Else
            
            mcolReportPayAnomaly.Add(objNewMember, vstrKey)
            
        End If
        
        Add = objNewMember
        
        objNewMember = Nothing
        
        Exit Function
        
LocalErr:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsReportPayAnomalys.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        
        
    End Function
    
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsReportPayAnomaly
        Get
            Item = mcolReportPayAnomaly.Item(vvntIndexOrKey)
        End Get
    End Property
    
    ''' <summary>
    ''' Integer, and 0 for an empty collection.
    ''' </summary>
    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolReportPayAnomaly.Count
        End Get
    End Property
    
    Public Sub Remove(vvntIndexOrKey As Object)
        mcolReportPayAnomaly.Remove(vvntIndexOrKey)
    End Sub
    
    Public Sub Clear()
        Dim lngCounter As Integer
        
        For lngCounter = mcolReportPayAnomaly.Count To 1 Step -1
            mcolReportPayAnomaly.Remove(lngCounter)
        Next lngCounter
        
    End Sub
    
    Private Sub Class_Initialize_Renamed()
        mcolReportPayAnomaly = New Collection
    End Sub
    
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
    
    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolReportPayAnomaly = Nothing
    End Sub
    
End Class
