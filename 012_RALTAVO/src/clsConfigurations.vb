Option Strict Off
Option Explicit On
''' <summary>
''' The ProgId attribute gives the class this name for COM clients that create it by ProgId.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsConfigurations")> Public Class clsConfigurations

    Const mstr_MODULE_NAME As String = "clsConfigurations"

    ''' <summary>
    ''' Only New assigns this collection, and CollectionObj exposes this same instance.
    ''' </summary>
    Private mcolConfiguration As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolConfiguration
        End Get
    End Property

    ''' <summary>
    ''' Creates a new clsConfiguration, stores it and returns it, so the caller sets its values
    ''' after it is already in the collection.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsConfiguration

        On Error GoTo ErrLabel

        Dim objConfiguration As clsConfiguration

        objConfiguration = New clsConfiguration

        ' An empty key stores the item unkeyed; a duplicate key makes Collection.Add raise an
        ' error, which goes to ErrLabel.
        If Len(vstrKey) = 0 Then
            Call mcolConfiguration.Add(objConfiguration)
        Else
            Call mcolConfiguration.Add(objConfiguration, vstrKey)
        End If

        Add = objConfiguration
        objConfiguration = Nothing

        Exit Function

ErrLabel:

        With Err
            ' An error whose Source is this assembly's name is relabelled as coming from this
            ' method, then re-raised with the same number and description.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsConfigurations.Add"
            End If
            Call .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Accepts a 1-based position or a string key; an unknown key or an out-of-range position
    ''' raises an error.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsConfiguration
        Get
            Item = mcolConfiguration(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolConfiguration.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)

        mcolConfiguration.Remove(vvntIndexOrKey)

    End Sub

    Public Sub Clear()

        Dim lngCount As Integer

        ' Removing from the last position down keeps each position valid, e.g. 2 items are removed
        ' as 2 then 1.
        For lngCount = mcolConfiguration.Count To 1 Step -1
            mcolConfiguration.Remove(lngCount)
        Next lngCount

    End Sub

    Private Sub Class_Initialize_Renamed()

        mcolConfiguration = New Collection

    End Sub

    ''' <summary>
    ''' Class_Initialize_Renamed must run here, or every member would act on a Nothing collection.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()

        Call Me.Clear()
        mcolConfiguration = Nothing

    End Sub

End Class
