Option Strict Off
Option Explicit On

Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports QTAC1617DAEOY

Partial Public Class clsQTACBL

    'this function will copy the contents of a recordset into a collection
    Private Function CopyRstToCollForCompanyFourWeek(ByRef rst As ADODB.Recordset, ByRef rcol As clsCompanyFourWeeks) As Boolean

        On Error GoTo ErrLabel

        'set the initial value of the return variable
        CopyRstToCollForCompanyFourWeek = False

        Dim lcolFourWeeks As New clsCompanyFourWeeks
        Dim lobjFourWeek As New clsCompanyFourWeek

        With rst

            'check that there is data in the recordset
            If .BOF = False Then

                ' This rewinds to the first record so every row is copied, whatever the cursor
                ' position on entry.
                .MoveFirst()

                'loop thru the recordset adding the values to the collection object
                Do While .EOF = False

                    'create a new object
                    lobjFourWeek = lcolFourWeeks.Add("")

                    'set the properties of the object
                    If IsDBNull(.Fields("lngPKCompanyFourWeek").Value) = True Then
                        ' Null keys become -1 and null dates become 1800-01-01, so callers must
                        ' test for these values rather than for DBNull.
                        lobjFourWeek.PKCompanyFourWeek = -1
                    Else
                        lobjFourWeek.PKCompanyFourWeek = .Fields("lngPKCompanyFourWeek").Value
                    End If
                    If IsDBNull(.Fields("lngFKCompany").Value) = True Then
                        lobjFourWeek.FKCompany = -1
                    Else
                        lobjFourWeek.FKCompany = .Fields("lngFKCompany").Value
                    End If
                    If IsDBNull(.Fields("lngWeekNumber").Value) = True Then
                        lobjFourWeek.WeekNumber = -1
                    Else
                        lobjFourWeek.WeekNumber = .Fields("lngWeekNumber").Value
                    End If
                    ' 1800-01-01 stands for a missing date, so date comparisons must exclude it
                    ' explicitly.
                    If IsDBNull(.Fields("dtmWeekStartDate").Value) = True Then
                        lobjFourWeek.WeekStartDate = CDate("1800-01-01")
                    Else
                        lobjFourWeek.WeekStartDate = .Fields("dtmWeekStartDate").Value
                    End If
                    If IsDBNull(.Fields("dtmWeekEndDate").Value) = True Then
                        lobjFourWeek.WeekEndDate = CDate("1800-01-01")
                    Else
                        lobjFourWeek.WeekEndDate = .Fields("dtmWeekEndDate").Value
                    End If
                    If IsDBNull(.Fields("dtmPayDate").Value) = True Then
                        lobjFourWeek.PayDate = CDate("1800-01-01")
                    Else
                        lobjFourWeek.PayDate = .Fields("dtmPayDate").Value
                    End If

                    .MoveNext()

                Loop

                lobjFourWeek = Nothing

                ' This returns True only when at least one row was copied. An empty recordset
                ' returns False but still hands back an empty collection in rcol.
                CopyRstToCollForCompanyFourWeek = True

            Else
                'recordset is empty
                CopyRstToCollForCompanyFourWeek = False
            End If

        End With

        'set the return variable

        rcol = lcolFourWeeks

' rcol holds its own reference to the collection, so clearing the locals here does not empty the
' result.
ExitLabel:
        lobjFourWeek = Nothing
        lcolFourWeeks = Nothing

        Exit Function

ErrLabel:
        ' Error 3265 is the ADO error for a field name not found in the recordset. Resume Next
        ' skips the failing statement, so a missing column does not abort the copy and the
        ' remaining fields and rows are still read.
        If Err.Number = 3265 Then
            Resume Next
        End If


        ' Only errors tagged with this application's title are renamed to this method, so errors
        ' from ADO or other components keep their own source.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.CopyRstToCollForCompanyFourWeek"
        End If

        ' Any other error goes back to the caller before rcol is assigned, so rcol keeps whatever
        ' the caller passed in.
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    'this function will copy the contents of a recordset into a collection
    Private Function CopyRstToCollForCompanyIndex(ByRef rst As ADODB.Recordset, ByRef rcol As clsCompanyIndexs) As Boolean

        On Error GoTo ErrLabel

        'set the initial value of the return variable
        CopyRstToCollForCompanyIndex = False

        Dim lcolIndexs As New clsCompanyIndexs
        Dim lobjIndex As New clsCompanyIndex

        With rst

            'check that there is data in the recordset
            If .BOF = False Then

                .MoveFirst()

                'loop thru the recordset adding the values to the collection object
                Do While .EOF = False

                    'create a new object
                    lobjIndex = lcolIndexs.Add("")

                    'set the properties of the object
                    If IsDBNull(.Fields("lngPKCompanyIndex").Value) = True Then
                        ' Null keys and a null index become -1, so callers must treat -1 as no
                        ' value.
                        lobjIndex.PKCompanyIndex = -1
                    Else
                        lobjIndex.PKCompanyIndex = .Fields("lngPKCompanyIndex").Value
                    End If
                    If IsDBNull(.Fields("lngFKCompany").Value) = True Then
                        lobjIndex.FKCompany = -1
                    Else
                        lobjIndex.FKCompany = .Fields("lngFKCompany").Value
                    End If
                    If IsDBNull(.Fields("lngCompanyIndex").Value) = True Then
                        lobjIndex.CompanyIndex = -1
                    Else
                        lobjIndex.CompanyIndex = .Fields("lngCompanyIndex").Value
                    End If

                    .MoveNext()

                Loop

                lobjIndex = Nothing

                ' True means at least one row was copied. An empty recordset gives False with an
                ' empty collection.
                CopyRstToCollForCompanyIndex = True

            Else
                'recordset is empty
                CopyRstToCollForCompanyIndex = False
            End If

        End With

        'set the return variable

        rcol = lcolIndexs

' rcol already holds the collection, so clearing the locals does not affect the result.
ExitLabel:
        lobjIndex = Nothing
        lcolIndexs = Nothing

        Exit Function

ErrLabel:
        ' As with the four-week copy, a missing column is skipped and the copy carries on.
        If Err.Number = 3265 Then
            Resume Next
        End If


        ' Only errors tagged with this application's title are renamed, so other components keep
        ' their own source.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.CopyRstToCollForCompanyIndex"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    'this function will copy the contents of a recordset into a collection
    Private Function CopyRstToCollForCompanyLink(ByRef rst As ADODB.Recordset, ByRef rcol As clsCompanyLinks) As Boolean

        On Error GoTo ErrLabel

        'set the initial value of the return variable
        CopyRstToCollForCompanyLink = False

        Dim lcolLinks As New clsCompanyLinks
        Dim lobjLink As New clsCompanyLink

        With rst

            'check that there is data in the recordset
            If .BOF = False Then

                .MoveFirst()

                'loop thru the recordset adding the values to the collection object
                Do While .EOF = False

                    'create a new object
                    lobjLink = lcolLinks.Add("")

                    'set the properties of the object
                    If IsDBNull(.Fields("lngPKCompanyLink").Value) = True Then
                        lobjLink.PKCompanyLink = -1
                    Else
                        lobjLink.PKCompanyLink = .Fields("lngPKCompanyLink").Value
                    End If
                    If IsDBNull(.Fields("lngFKCompany").Value) = True Then
                        lobjLink.FKCompany = -1
                    Else
                        lobjLink.FKCompany = .Fields("lngFKCompany").Value
                    End If
                    If IsDBNull(.Fields("lngFKCompanyLinkedTo").Value) = True Then
                        ' A null linked company becomes -1, the same as a null owning company.
                        lobjLink.FKCompanyLinkedTo = -1
                    Else
                        lobjLink.FKCompanyLinkedTo = .Fields("lngFKCompanyLinkedTo").Value
                    End If

                    .MoveNext()

                Loop

                lobjLink = Nothing

                ' True means at least one row was copied. An empty recordset gives False with an
                ' empty collection.
                CopyRstToCollForCompanyLink = True

            Else
                'recordset is empty
                CopyRstToCollForCompanyLink = False
            End If

        End With

        'set the return variable

        rcol = lcolLinks

' rcol already holds the collection, so clearing the locals does not affect the result.
ExitLabel:
        lobjLink = Nothing
        lcolLinks = Nothing

        Exit Function

ErrLabel:
        ' As with the four-week copy, a missing column is skipped and the copy carries on.
        If Err.Number = 3265 Then
            Resume Next
        End If


        ' Only errors tagged with this application's title are renamed, so other components keep
        ' their own source.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.CopyRstToCollForCompanyLink"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    'this function will copy the contents of a recordset into a collection
    Private Function CopyRstToCollForCompanyMonth(ByRef rst As ADODB.Recordset, ByRef rcol As clsCompanyMonths) As Boolean

        On Error GoTo ErrLabel

        'set the initial value of the return variable
        CopyRstToCollForCompanyMonth = False

        Dim lcolMonths As New clsCompanyMonths
        Dim lobjMonth As New clsCompanyMonth

        With rst

            'check that there is data in the recordset
            If .BOF = False Then

                .MoveFirst()

                'loop thru the recordset adding the values to the collection object
                Do While .EOF = False

                    'create a new object
                    lobjMonth = lcolMonths.Add("")

                    'set the properties of the object
                    If IsDBNull(.Fields("lngPKCompanyMonth").Value) = True Then
                        lobjMonth.PKCompanyMonth = -1
                    Else
                        lobjMonth.PKCompanyMonth = .Fields("lngPKCompanyMonth").Value
                    End If
                    If IsDBNull(.Fields("lngFKCompany").Value) = True Then
                        lobjMonth.FKCompany = -1
                    Else
                        lobjMonth.FKCompany = .Fields("lngFKCompany").Value
                    End If
                    If IsDBNull(.Fields("lngMonthNumber").Value) = True Then
                        lobjMonth.MonthNumber = -1
                    Else
                        lobjMonth.MonthNumber = .Fields("lngMonthNumber").Value
                    End If
                    If IsDBNull(.Fields("dtmMonthStartDate").Value) = True Then
                        ' Null dates become 1800-01-01, so callers must treat that date as
                        ' missing.
                        lobjMonth.MonthStartDate = CDate("1800-01-01")
                    Else
                        lobjMonth.MonthStartDate = .Fields("dtmMonthStartDate").Value
                    End If
                    If IsDBNull(.Fields("dtmMonthEndDate").Value) = True Then
                        lobjMonth.MonthEndDate = CDate("1800-01-01")
                    Else
                        lobjMonth.MonthEndDate = .Fields("dtmMonthEndDate").Value
                    End If
                    If IsDBNull(.Fields("dtmPayDate").Value) = True Then
                        lobjMonth.PayDate = CDate("1800-01-01")
                    Else
                        lobjMonth.PayDate = .Fields("dtmPayDate").Value
                    End If
                    If IsDBNull(.Fields("blnSSPRecoveryDue").Value) = True Then
                        ' A null flag is read as False, so a missing value cannot be told apart
                        ' from a stored False.
                        lobjMonth.SSPRecoveryDue = False
                    Else
                        lobjMonth.SSPRecoveryDue = .Fields("blnSSPRecoveryDue").Value
                    End If

                    .MoveNext()

                Loop

                lobjMonth = Nothing

                ' True means at least one row was copied. An empty recordset gives False with an
                ' empty collection.
                CopyRstToCollForCompanyMonth = True

            Else
                'recordset is empty
                CopyRstToCollForCompanyMonth = False
            End If

        End With

        'set the return variable

        rcol = lcolMonths

' rcol already holds the collection, so clearing the locals does not affect the result.
ExitLabel:
        lobjMonth = Nothing
        lcolMonths = Nothing

        Exit Function

ErrLabel:
        ' As with the four-week copy, a missing column is skipped and the copy carries on.
        If Err.Number = 3265 Then
            Resume Next
        End If


        ' Only errors tagged with this application's title are renamed, so other components keep
        ' their own source.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.CopyRstToCollForCompanyMonth"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

End Class
