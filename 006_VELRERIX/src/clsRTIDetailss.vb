' Keeps clsRTIDetails objects in a Visual Basic Collection that the constructor creates, so the
' collection exists before any other member runs. Add builds each member and returns it for the
' caller to fill. Item, Count and Remove pass straight to the collection, and Clear empties it.
Imports System.Runtime.InteropServices

<ProgId("clsTempHolMaint_NET.clsRTIDetailss")> Public Class clsRTIDetailss
    
    Const mstr_MODULE_NAME As String = "clsRTIDetailss"
    
    Private mcolRTIDetails As Collection
    
    Public ReadOnly Property CollectionObj() As Collection
        Get
            
            CollectionObj = mcolRTIDetails
            
        End Get
    End Property
    
    Public Function Add(Optional ByVal vstrKey As String = "") As clsRTIDetails
        
        On Error GoTo LocalErr
        
        Dim objNewMember As clsRTIDetails
        
        objNewMember = New clsRTIDetails
        
        ' An empty key adds the member without a key, so it can only be reached by position. A key
        ' already in use makes Collection.Add raise an error, which is handled at LocalErr.
        If Len(vstrKey) = 0 Then
            
            mcolRTIDetails.Add(objNewMember)
            
        Else
            
            mcolRTIDetails.Add(objNewMember, vstrKey)
            
        End If
        
        Add = objNewMember
        
        objNewMember = Nothing
        
        Exit Function
        
LocalErr:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsRTIDetailss.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        
        
    End Function
    
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsRTIDetails
        Get
            Item = mcolRTIDetails.Item(vvntIndexOrKey)
        End Get
    End Property
    
    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolRTIDetails.Count
        End Get
    End Property
    
    Public Sub Remove(vvntIndexOrKey As Object)
        mcolRTIDetails.Remove(vvntIndexOrKey)
    End Sub
    
    Public Sub Clear()
        Dim lngCounter As Integer
        
        ' Counts down because each Remove shifts later items one place toward 1. Counting up over
        ' 3 items would reach position 3 with only one item left and raise an error.
        For lngCounter = mcolRTIDetails.Count To 1 Step -1
            mcolRTIDetails.Remove(lngCounter)
        Next lngCounter
        
    End Sub
    
    Private Sub Class_Initialize_Renamed()
        mcolRTIDetails = New Collection
    End Sub
    
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
    
    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolRTIDetails = Nothing
    End Sub
    
End Class
