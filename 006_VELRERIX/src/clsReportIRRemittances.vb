' Keeps clsReportIRRemittance objects in a Visual Basic Collection that the constructor creates,
' so every member can assume it exists. Add makes each new object and hands it back for the caller
' to fill. Item, Count and Remove pass straight through, and Clear empties the collection from its
' last position.
Option Explicit On

Imports System.Runtime.InteropServices

<ProgId("clsReportIRRemittances_NET.clsReportIRRemittances")> Public Class clsReportIRRemittances
    
    Const mstr_MODULE_NAME As String = "clsReportIRRemittances"
    
    Private mcolReportIRRemittance As Collection
    
    ''' <summary>
    ''' Returns the internal Collection itself, not a copy, so anything added or removed through it
    ''' is seen by Count, Item and Clear.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            
            CollectionObj = mcolReportIRRemittance
            
        End Get
    End Property
    
    Public Function Add(Optional ByVal vstrKey As String = "") As clsReportIRRemittance
        
        On Error GoTo LocalErr
        
        Dim objNewMember As clsReportIRRemittance
        
        objNewMember = New clsReportIRRemittance
        
        If Len(vstrKey) = 0 Then
            
            mcolReportIRRemittance.Add(objNewMember)
            
        Else
            
            mcolReportIRRemittance.Add(objNewMember, vstrKey)
            
        End If
        
        Add = objNewMember
        
        ' Only the local variable is cleared; the collection and the returned value still refer to
        ' the object.
        objNewMember = Nothing
        
        Exit Function
        
LocalErr:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsReportIRRemittances.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        
        
    End Function
    
    ''' <summary>
    ''' Takes a 1-based position or a string key, with keys compared without regard to case. An
    ''' unknown key, or a position outside 1 to Count, raises an error.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsReportIRRemittance
        Get
            Item = mcolReportIRRemittance.Item(vvntIndexOrKey)
        End Get
    End Property
    
    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolReportIRRemittance.Count
        End Get
    End Property
    
    Public Sub Remove(vvntIndexOrKey As Object)
        mcolReportIRRemittance.Remove(vvntIndexOrKey)
    End Sub
    
    Public Sub Clear()
        Dim lngCounter As Integer
        
        For lngCounter = mcolReportIRRemittance.Count To 1 Step -1
            mcolReportIRRemittance.Remove(lngCounter)
        Next lngCounter
        
    End Sub
    
    Private Sub Class_Initialize_Renamed()
        mcolReportIRRemittance = New Collection
    End Sub
    
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
    
    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolReportIRRemittance = Nothing
    End Sub
    
End Class
