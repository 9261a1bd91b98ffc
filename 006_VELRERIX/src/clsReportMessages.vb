' Keeps clsReportMessage objects in a Visual Basic Collection made in the constructor. Add creates
' and stores each object, optionally under a unique key, and returns it. Item reads by position or
' key, Count and Remove pass through, and Clear empties the collection. CollectionObj returns the
' same Collection, so changes made through it are shared with every member here.
Imports System.Runtime.InteropServices

<ProgId("clsTempHolMaint_NET.clsReportMessages")> Public Class clsReportMessages
    
    Const mstr_MODULE_NAME As String = "clsReportMessages"
    
    Private mcolReportMessage As Collection
    
    Public ReadOnly Property CollectionObj() As Collection
        Get
            
            CollectionObj = mcolReportMessage
            
        End Get
    End Property
    
    Public Function Add(Optional ByVal vstrKey As String = "") As clsReportMessage
        
        On Error GoTo LocalErr
        
        Dim objNewMember As clsReportMessage
        
        objNewMember = New clsReportMessage
        
        If Len(vstrKey) = 0 Then
            
            mcolReportMessage.Add(objNewMember)
            
        Else
            
            mcolReportMessage.Add(objNewMember, vstrKey)
            
        End If
        
        Add = objNewMember
        
        objNewMember = Nothing
        
        Exit Function
        
LocalErr:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsReportMessages.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        
        
    End Function
    
    ''' <summary>
    ''' The Collection returns an Object, which is converted to clsReportMessage on return. An item
    ''' of another type placed through CollectionObj makes this conversion throw an
    ''' InvalidCastException.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsReportMessage
        Get
            Item = mcolReportMessage.Item(vvntIndexOrKey)
        End Get
    End Property
    
    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolReportMessage.Count
        End Get
    End Property
    
    Public Sub Remove(vvntIndexOrKey As Object)
        mcolReportMessage.Remove(vvntIndexOrKey)
    End Sub
    
    Public Sub Clear()
        Dim lngCounter As Integer
        
        For lngCounter = mcolReportMessage.Count To 1 Step -1
            mcolReportMessage.Remove(lngCounter)
        Next lngCounter
        
    End Sub
    
    Private Sub Class_Initialize_Renamed()
        mcolReportMessage = New Collection
    End Sub
    
    ''' <summary>
    ''' Creating the collection here is required; without it, Add, Count and Item would act on
    ''' Nothing and throw a NullReferenceException.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
    
    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolReportMessage = Nothing
    End Sub
    
End Class
