' Keeps clsReportMessageLink objects in a Visual Basic Collection created in the constructor. Add
' is the only member here that creates objects, and it returns each one for the caller to fill.
' Item, Count and Remove pass through to the collection, and Clear removes everything from the
' last position back.
Imports System.Runtime.InteropServices

<ProgId("clsTempHolMaint_NET.clsReportMessageLinks")> Public Class clsReportMessageLinks
    
    Const mstr_MODULE_NAME As String = "clsReportMessageLinks"
    
    Private mcolReportMessageLink As Collection
    
    Public ReadOnly Property CollectionObj() As Collection
        Get
            
            CollectionObj = mcolReportMessageLink
            
        End Get
    End Property
    
    Public Function Add(Optional ByVal vstrKey As String = "") As clsReportMessageLink
        
        ' Any error in Add, such as a duplicate key, jumps to LocalErr, which raises it again to
        ' the caller instead of swallowing it.
        On Error GoTo LocalErr
        
        Dim objNewMember As clsReportMessageLink
        
        objNewMember = New clsReportMessageLink
        
        If Len(vstrKey) = 0 Then
            
            mcolReportMessageLink.Add(objNewMember)
            
        Else
            
            mcolReportMessageLink.Add(objNewMember, vstrKey)
            
        End If
        
        Add = objNewMember
        
        objNewMember = Nothing
        
        Exit Function
        
LocalErr:
        With Err
            ' Only a Source equal to this assembly's name is replaced with
            ' clsReportMessageLinks.Add; the error number and description pass on unchanged.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsReportMessageLinks.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        
        
    End Function
    
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsReportMessageLink
        Get
            Item = mcolReportMessageLink.Item(vvntIndexOrKey)
        End Get
    End Property
    
    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolReportMessageLink.Count
        End Get
    End Property
    
    ''' <summary>
    ''' Removing by position shifts later items down one place: after Remove(2) on four items, the
    ''' old item 3 is read as Item(2).
    ''' </summary>
    Public Sub Remove(vvntIndexOrKey As Object)
        mcolReportMessageLink.Remove(vvntIndexOrKey)
    End Sub
    
    Public Sub Clear()
        Dim lngCounter As Integer
        
        For lngCounter = mcolReportMessageLink.Count To 1 Step -1
            mcolReportMessageLink.Remove(lngCounter)
        Next lngCounter
        
    End Sub
    
    Private Sub Class_Initialize_Renamed()
        mcolReportMessageLink = New Collection
    End Sub
    
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
    
    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolReportMessageLink = Nothing
    End Sub
    
End Class
