' Defines two collection classes and one record class. clsCompanyTwoWeeks and clsCompanyWeeks each
' wrap a one-based Visual Basic Collection. Both follow the same pattern: Add creates the element,
' stores it under an optional string key and returns that same instance for the caller to fill in;
' Item finds it by position or key; Remove and Clear delete items. clsCompanyWeek is a plain
' record of integer identifiers, a week number and three dates, each stored exactly as set with no
' checks between them.
Imports System.Runtime.InteropServices

#Region "CompanyTwoWeeks Start"
''' <summary>
''' The ProgId attribute registers the class under this name for COM clients.
''' </summary>
<ProgId("clsCompanyTwoWeeks_NET.clsCompanyTwoWeeks")> Public Class clsCompanyTwoWeeks
    Private Const mstr_MODULE_NAME As String = "clsCompanyTwoWeeks"

    Private mcolCompanyTwoWeek As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolCompanyTwoWeek
        End Get
    End Property

#Region "Methods"


    Public Function Add(Optional vstrKey As String = "") As clsCompanyTwoWeek

        On Error GoTo ErrLabel

        Const cstrPROCEDURE_NAME As String = "Add"

        Dim objCompanyTwoWeek As clsCompanyTwoWeek

        objCompanyTwoWeek = New clsCompanyTwoWeek

        ' An empty or Nothing key adds the item unkeyed, reachable only by position. A duplicate
        ' key raises an error, which the handler re-raises, so nothing is added.
        If Len(vstrKey) = 0 Then
            mcolCompanyTwoWeek.Add(objCompanyTwoWeek)
        Else
            mcolCompanyTwoWeek.Add(objCompanyTwoWeek, vstrKey)
        End If
        Add = objCompanyTwoWeek
        ' Drops only the local reference. The stored item and the returned object are the same
        ' instance.
        objCompanyTwoWeek = Nothing

        Exit Function

ErrLabel:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsCompanyTwoWeeks.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

    Default Public ReadOnly Property Item(vvntIndexOrKey As Object) As clsCompanyTwoWeek
        Get
            Item = mcolCompanyTwoWeek.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolCompanyTwoWeek.Count
        End Get
    End Property

    Public Sub Remove(vvntIndexOrKey As Object)
        mcolCompanyTwoWeek.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()

        Dim lngIndex As Integer

        ' Removes from the highest position downward so the lower positions stay valid. For
        ' example, Count = 2 removes 2, then 1.
        For lngIndex = mcolCompanyTwoWeek.Count To 1 Step -1 'Do for all objects
            mcolCompanyTwoWeek.Remove(lngIndex)               'Remove
        Next lngIndex

    End Sub


#End Region

#Region "Class Events"

    Private Sub Class_Initialize_Renamed()
        mcolCompanyTwoWeek = New Collection
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Call Clear()
        mcolCompanyTwoWeek = Nothing
    End Sub
#End Region
End Class

#End Region

#Region "CompanyWeek Start"
''' <summary>
''' The fields are 32-bit Integer despite their lng prefix. No setter checks that WeekStartDate is
''' on or before WeekEndDate, or where PayDate falls relative to them.
''' </summary>
<ProgId("clsCompanyWeek_NET.clsCompanyWeek")> Public Class clsCompanyWeek
    Private Const mstr_MODULE_NAME As String = "clsCompanyWeek"

    Private mlngPKCompanyWeek As Integer
    Private mlngFKCompany As Integer
    Private mlngWeekNumber As Integer
    Private mdtmWeekStartDate As Date
    Private mdtmWeekEndDate As Date
    Private mdtmPayDate As Date

    Public Property PKCompanyWeek() As Integer
        Get
            PKCompanyWeek = mlngPKCompanyWeek
        End Get
        Set(vlngPKCompanyWeek As Integer)
            mlngPKCompanyWeek = vlngPKCompanyWeek
        End Set
    End Property

    Public Property FKCompany() As Integer
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(vlngFKCompany As Integer)
            mlngFKCompany = vlngFKCompany
        End Set
    End Property

    Public Property WeekNumber() As Integer
        Get
            WeekNumber = mlngWeekNumber
        End Get
        Set(vlngWeekNumber As Integer)
            ' Any Integer is stored, including 0 or a negative number.
            mlngWeekNumber = vlngWeekNumber
        End Set
    End Property

    Public Property WeekStartDate() As Date
        Get
            WeekStartDate = mdtmWeekStartDate
        End Get
        Set(vdtmWeekStartDate As Date)
            mdtmWeekStartDate = vdtmWeekStartDate
        End Set
    End Property

    Public Property WeekEndDate() As Date
        Get
            WeekEndDate = mdtmWeekEndDate
        End Get
        Set(vdtmWeekEndDate As Date)
            mdtmWeekEndDate = vdtmWeekEndDate
        End Set
    End Property

    Public Property PayDate() As Date
        Get
            PayDate = mdtmPayDate
        End Get
        Set(vdtmPayDate As Date)
            mdtmPayDate = vdtmPayDate
        End Set
    End Property


End Class
#End Region

#Region "CompanyWeeks Start"
<ProgId("clsCompanyWeeks_NET.clsCompanyWeeks")> Public Class clsCompanyWeeks
    Private Const mstr_MODULE_NAME As String = "clsCompanyWeeks"

    Private mcolCompanyWeek As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolCompanyWeek
        End Get
    End Property

#Region "Methods"


    Public Function Add(Optional vstrKey As String = "") As clsCompanyWeek

        On Error GoTo ErrLabel

        Const cstrPROCEDURE_NAME As String = "Add"

        Dim objCompanyWeek As clsCompanyWeek

        objCompanyWeek = New clsCompanyWeek

        If Len(vstrKey) = 0 Then
            mcolCompanyWeek.Add(objCompanyWeek)
        Else
            ' A key already in the collection raises an error here, and the handler passes it on
            ' to the caller.
            mcolCompanyWeek.Add(objCompanyWeek, vstrKey)
        End If
        Add = objCompanyWeek
        objCompanyWeek = Nothing

        Exit Function

ErrLabel:
        With Err()
            ' Unlike the other Add methods in this document, this one compares Source with the
            ' application title rather than the assembly name, and ignores letter case. Only a
            ' match is renamed to this method.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsCompanyWeeks.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

    Default Public ReadOnly Property Item(vvntIndexOrKey As Object) As clsCompanyWeek
        Get
            ' An Integer selects by 1-based position and a String by key. A missing position or
            ' key raises an error.
            Item = mcolCompanyWeek.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolCompanyWeek.Count
        End Get
    End Property

    Public Sub Remove(vvntIndexOrKey As Object)
        mcolCompanyWeek.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()

        Dim lngIndex As Integer

        For lngIndex = mcolCompanyWeek.Count To 1 Step -1 'Do for all objects
            mcolCompanyWeek.Remove(lngIndex)               'Remove
        Next lngIndex

    End Sub


#End Region

#Region "Class Events"

    Private Sub Class_Initialize_Renamed()
        ' Runs from New, so Add, Item and Count always find a collection to work on.
        mcolCompanyWeek = New Collection
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Call Clear()
        mcolCompanyWeek = Nothing
    End Sub
#End Region
End Class
#End Region
