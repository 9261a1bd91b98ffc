'---------------------------------------------------------------------------------------
' Module    : clsQTACBL
' Purpose   : Business Logic
'---------------------------------------------------------------------------------------

Option Explicit

Imports TALMEVIK1617DAEOY

Partial Public Class clsQTACBL

    ''' <summary>
    ''' Copies every row of an ADO recordset into a new clsP38As collection, making one clsP38A per
    ''' row. Each column is mapped to a property, and a database Null is replaced by a fixed value
    ''' for its type. The function returns True when the recordset had rows and False when it
    ''' started at BOF, which includes an empty recordset. In both cases rcol is replaced by the
    ''' newly built collection, so an empty result arrives as an empty collection rather than
    ''' Nothing.
    ''' </summary>
    Private Function CopyRstToCollForP38A( _
                     ByRef rst As ADODB.Recordset, _
                     ByRef rcol As clsP38As) As Boolean
        
        ' The error handler uses this name to relabel errors raised inside this function as
        ' clsQTACBL.CopyRstToCollForP38A.
        Const cProcName As String = "CopyRstToCollForP38A"
        
        On Error GoTo Err_Handler
        
        ' Rows are gathered in this local collection and assigned to rcol only after the loop. An
        ' error that is re-raised part-way therefore never hands the caller a half-filled
        ' collection.
        Dim lColTemp As New clsP38As
        Dim lItem As clsP38A
        ' This instance is never filled, because at the first row lItem is replaced by the item
        ' that Add returns.
        lItem = New clsP38A

        With rst
      
            ' An empty recordset has BOF set, so it skips the loop entirely and the function
            ' returns False.
            If Not .BOF Then
                ' Rewinds to the first record so that all rows are copied wherever the caller left
                ' the cursor. When the loop finishes, the caller's recordset is left at EOF.
                .MoveFirst()
                While Not .EOF
                    ' Add stores a new item in the collection and returns it, so the assignments
                    ' below fill an object that is already in the collection. For example, a
                    ' recordset of three rows yields three items.
                    lItem = lColTemp.Add("")
                    ' Null key columns become -1, so code reading PKP38A or FKCompany has to test
                    ' for -1 rather than for zero.
                    If IsDBNull(rst.Fields("lngPKP38A").Value) Then
                        lItem.PKP38A = -1
                    Else
                        lItem.PKP38A = rst.Fields("lngPKP38A").Value
                    End If
                    If IsDBNull(rst.Fields("lngFKCompany").Value) Then
                        lItem.FKCompany = -1
                    Else
                        lItem.FKCompany = rst.Fields("lngFKCompany").Value
                    End If
                    ' Null text columns become empty strings, so a Null surname and a stored empty
                    ' surname look the same once copied.
                    If IsDBNull(rst.Fields("strSurname").Value) Then
                        lItem.Surname = ""
                    Else
                        lItem.Surname = rst.Fields("strSurname").Value
                    End If
                    If IsDBNull(rst.Fields("strForenames").Value) Then
                        lItem.Forenames = ""
                    Else
                        lItem.Forenames = rst.Fields("strForenames").Value
                    End If
                    If IsDBNull(rst.Fields("strAddress1").Value) Then
                        lItem.Address1 = ""
                    Else
                        lItem.Address1 = rst.Fields("strAddress1").Value
                    End If
                    If IsDBNull(rst.Fields("strAddress2").Value) Then
                        lItem.Address2 = ""
                    Else
                        lItem.Address2 = rst.Fields("strAddress2").Value
                    End If
                    If IsDBNull(rst.Fields("strAddress3").Value) Then
                        lItem.Address3 = ""
                    Else
                        lItem.Address3 = rst.Fields("strAddress3").Value
                    End If
                    If IsDBNull(rst.Fields("strAddress4").Value) Then
                        lItem.Address4 = ""
                    Else
                        lItem.Address4 = rst.Fields("strAddress4").Value
                    End If
                    If IsDBNull(rst.Fields("strPostcode").Value) Then
                        lItem.Postcode = ""
                    Else
                        lItem.Postcode = rst.Fields("strPostcode").Value
                    End If
                    If IsDBNull(rst.Fields("strCountry").Value) Then
                        lItem.Country = ""
                    Else
                        lItem.Country = rst.Fields("strCountry").Value
                    End If
                    If IsDBNull(rst.Fields("strNINumber").Value) Then
                        lItem.NINumber = ""
                    Else
                        lItem.NINumber = rst.Fields("strNINumber").Value
                    End If
                    If IsDBNull(rst.Fields("strWorkType").Value) Then
                        lItem.WorkType = ""
                    Else
                        lItem.WorkType = rst.Fields("strWorkType").Value
                    End If
                    If IsDBNull(rst.Fields("dtmStartDate").Value) Then
                        ' A Null date becomes 1 January 1800. For example, a row with no end date
                        ' gives EndDate = #1/1/1800#, and code reading these dates must compare
                        ' against that value to detect a missing one.
                        lItem.StartDate = #1/1/1800#
                    Else
                        lItem.StartDate = rst.Fields("dtmStartDate").Value
                    End If

                    If IsDBNull(rst.Fields("dtmEndDate").Value) Then
                        lItem.EndDate = #1/1/1800#
                    Else
                        lItem.EndDate = rst.Fields("dtmEndDate").Value
                    End If

                    ' Null pay becomes 0.0, which cannot be told apart from a stored total of
                    ' zero.
                    If IsDBNull(rst.Fields("dblTotalPay").Value) Then
                        lItem.TotalPay = 0.0#
                    Else
                        lItem.TotalPay = rst.Fields("dblTotalPay").Value
                    End If
                    If IsDBNull(rst.Fields("strSection").Value) Then
                        lItem.Section = ""
                    Else
                        lItem.Section = rst.Fields("strSection").Value
                    End If
                    If IsDBNull(rst.Fields("lngFKP38ACorrelationID").Value) Then
                        lItem.FKP38ACorrelationID = -1
                    Else
                        lItem.FKP38ACorrelationID = rst.Fields("lngFKP38ACorrelationID").Value
                    End If
                    ' Advancing here is what lets the loop reach EOF; without it the same record
                    ' would be copied forever.
                    .MoveNext()
                End While
                lItem = Nothing
                ' True only means that at least one row existed. It does not confirm that every
                ' listed column was present, because the handler passes over missing columns.
                CopyRstToCollForP38A = True
            Else
                CopyRstToCollForP38A = False
            End If

        End With

        ' Assigns the built collection even when the recordset was empty, replacing whatever rcol
        ' referred to before.
        rcol = lColTemp

        lItem = Nothing
        ' Clearing the local reference does not affect rcol, which still refers to the same
        ' collection object.
        lColTemp = Nothing
Exit_Handler:
        Exit Function
          
Err_Handler:
        ' ADO raises error 3265 when a named field is not in the recordset. Resuming at the next
        ' statement lets a recordset that lacks some of these columns still be copied instead of
        ' aborting.
        If Err.Number = 3265 Then
            Resume Next
        End If
        With Err
            ' Errors whose Source is this application's title, compared case-insensitively, are
            ' relabelled with the class and procedure name. Errors from ADO or other components
            ' keep their original source.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL" & "." & cProcName
            ' Passes the error on to the caller. Any error other than 3265 therefore ends the
            ' copy, and rcol keeps the value it had before the call.
            .Raise(Err.Number, .Source, Err.Description)
        End With
        GoTo Exit_Handler


    End Function

    ''' <summary>
    ''' Copies correlation rows into a new clsP38ACorrelationIDs collection, using the same rewind,
    ''' loop and Null handling as CopyRstToCollForP38A. The function returns True when rows were
    ''' found and False at BOF. rcol receives the new collection in both cases, unless an error
    ''' other than 3265 is re-raised first.
    ''' </summary>
    Private Function CopyRstToCollForP38ACorrelationID( _
                     ByRef rst As ADODB.Recordset, _
                     ByRef rcol As clsP38ACorrelationIDs) As Boolean
        
        Const cProcName As String = "CopyRstToCollForP38ACorrelationID"
        
        On Error GoTo Err_Handler
        
        Dim lColTemp As New clsP38ACorrelationIDs
        Dim lItem As clsP38ACorrelationID
        ' Replaced by the first item that Add returns, so this object is never stored.
        lItem = New clsP38ACorrelationID

        With rst
      
            If Not .BOF Then
                .MoveFirst()
                While Not .EOF
                    ' Each row adds one item, so the collection's count equals the number of
                    ' records read from the first record onward.
                    lItem = lColTemp.Add("")
                    ' A Null key becomes -1, the same marker the P38A rows use in
                    ' FKP38ACorrelationID.
                    If IsDBNull(rst.Fields("lngPKP38ACorrelationID").Value) Then
                        lItem.PKP38ACorrelationID = -1
                    Else
                        lItem.PKP38ACorrelationID = rst.Fields("lngPKP38ACorrelationID").Value
                    End If
                    ' This field name must match the recordset's column exactly, spelling
                    ' included. A mismatch raises 3265, which the handler passes over without
                    ' reporting.
                    If IsDBNull(rst.Fields("strEOYP38ACorreleationID").Value) Then
                        lItem.EOYP38ACorreleationID = ""
                    Else
                        lItem.EOYP38ACorreleationID = rst.Fields("strEOYP38ACorreleationID").Value
                    End If
                    If IsDBNull(rst.Fields("strEOYP38AStatus").Value) Then
                        lItem.EOYP38AStatus = ""
                    Else
                        lItem.EOYP38AStatus = rst.Fields("strEOYP38AStatus").Value
                    End If
                    If IsDBNull(rst.Fields("strEOYP38AError").Value) Then
                        lItem.EOYP38AError = ""
                    Else
                        lItem.EOYP38AError = rst.Fields("strEOYP38AError").Value
                    End If

                    ' Null becomes False. Unlike the P46 functions below, the value is assigned
                    ' without CBool, so it relies on implicit conversion of the field value.
                    If IsDBNull(rst.Fields("blnBlank").Value) Then
                        lItem.Blank = False
                    Else
                        lItem.Blank = rst.Fields("blnBlank").Value
                    End If
                    ' Moves to the next record; the loop stops once EOF is reached.
                    .MoveNext()
                End While
                lItem = Nothing
                CopyRstToCollForP38ACorrelationID = True
            Else
                CopyRstToCollForP38ACorrelationID = False
            End If

        End With

        ' Hands over the new collection, which is empty when the recordset had no rows.
        rcol = lColTemp

        lItem = Nothing
        lColTemp = Nothing
Exit_Handler:
        Exit Function
          
Err_Handler:
        ' A missing column does not stop the copy; execution continues after the statement that
        ' failed.
        If Err.Number = 3265 Then
            Resume Next
        End If
        With Err
            ' Relabels application errors as clsQTACBL.CopyRstToCollForP38ACorrelationID before
            ' re-raising them.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL" & "." & cProcName
            .Raise(Err.Number, .Source, Err.Description)
        End With
        GoTo Exit_Handler


    End Function

    ''' <summary>
    ''' Copies declaration rows into a new clsP46Declarations collection, one clsP46Declaration per
    ''' row. Boolean columns are converted with CBool, and Null values get the same markers as in
    ''' the other copy functions. The return value and the replacement of rcol follow the same rules
    ''' as CopyRstToCollForP38A.
    ''' </summary>
    Private Function CopyRstToCollForP46Declaration( _
                     ByRef rst As ADODB.Recordset, _
                     ByRef rcol As clsP46Declarations) As Boolean
        
        Const cProcName As String = "CopyRstToCollForP46Declaration"
        
        On Error GoTo Err_Handler
        
        Dim lColTemp As New clsP46Declarations
        Dim lItem As clsP46Declaration
        lItem = New clsP46Declaration

        With rst
      
            If Not .BOF Then
                .MoveFirst()
                While Not .EOF
                    ' The returned item is already in lColTemp, so filling its properties
                    ' completes that row's entry.
                    lItem = lColTemp.Add("")
                    If IsDBNull(rst.Fields("lngPKP46Declaration").Value) Then
                        lItem.PKP46Declaration = -1
                    Else
                        lItem.PKP46Declaration = rst.Fields("lngPKP46Declaration").Value
                    End If
                    ' A Null employee link becomes -1, so a declaration with no employee is
                    ' recognised by that value.
                    If IsDBNull(rst.Fields("lngFKEmployee").Value) Then
                        lItem.FKEmployee = -1
                    Else
                        lItem.FKEmployee = rst.Fields("lngFKEmployee").Value
                    End If
                    ' CBool turns a numeric field value of 0 into False and any other number into
                    ' True. A Null becomes False, so an unset declaration reads the same as one
                    ' stored as false.
                    If IsDBNull(rst.Fields("blnDeclaration1").Value) Then
                        lItem.Declaration1 = False
                    Else
                        lItem.Declaration1 = CBool(rst.Fields("blnDeclaration1").Value)
                    End If
                    If IsDBNull(rst.Fields("blnDeclaration2").Value) Then
                        lItem.Declaration2 = False
                    Else
                        lItem.Declaration2 = CBool(rst.Fields("blnDeclaration2").Value)
                    End If
                    If IsDBNull(rst.Fields("blnDeclaration3").Value) Then
                        lItem.Declaration3 = False
                    Else
                        lItem.Declaration3 = CBool(rst.Fields("blnDeclaration3").Value)
                    End If
                    ' A Null class becomes -1, like the key columns, so code reading P46Class has
                    ' to handle -1.
                    If IsDBNull(rst.Fields("lngP46Class").Value) Then
                        lItem.P46Class = -1
                    Else
                        lItem.P46Class = rst.Fields("lngP46Class").Value
                    End If

                    If IsDBNull(rst.Fields("strP46CorrelationID").Value) Then
                        lItem.P46CorrelationID = ""
                    Else
                        lItem.P46CorrelationID = rst.Fields("strP46CorrelationID").Value
                    End If

                    If IsDBNull(rst.Fields("strP46Status").Value) Then
                        lItem.P46Status = ""
                    Else
                        lItem.P46Status = rst.Fields("strP46Status").Value
                    End If

                    ' A Null printed flag becomes False, so the row reads as not printed.
                    If IsDBNull(rst.Fields("blnPrinted").Value) Then
                        lItem.Printed = False
                    Else
                        lItem.Printed = CBool(rst.Fields("blnPrinted").Value)
                    End If

                    If IsDBNull(rst.Fields("strP46Error").Value) Then
                        lItem.P46Error = ""
                    Else
                        lItem.P46Error = rst.Fields("strP46Error").Value
                    End If
                    ' SLoan follows the same rule: Null or 0 gives False.
                    If IsDBNull(rst.Fields("blnSLoan").Value) Then
                        lItem.SLoan = False
                    Else
                        lItem.SLoan = CBool(rst.Fields("blnSLoan").Value)
                    End If
                    If IsDBNull(rst.Fields("blnDeclaration4").Value) Then
                        lItem.Declaration4 = False
                    Else
                        lItem.Declaration4 = CBool(rst.Fields("blnDeclaration4").Value)
                    End If
                    .MoveNext()
                End While
                lItem = Nothing
                ' Reached only after the loop has run to EOF without an error being re-raised.
                CopyRstToCollForP46Declaration = True
            Else
                CopyRstToCollForP46Declaration = False
            End If

        End With

        ' Replaces rcol with the collection built here, even when it holds no items.
        rcol = lColTemp

        lItem = Nothing
        lColTemp = Nothing
Exit_Handler:
        Exit Function
          
Err_Handler:
        ' A missing column is passed over; any other error is relabelled and re-raised to the
        ' caller.
        If Err.Number = 3265 Then
            Resume Next
        End If
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL" & "." & cProcName
            .Raise(Err.Number, .Source, Err.Description)
        End With
        GoTo Exit_Handler


    End Function

    ''' <summary>
    ''' Copies ex-patriate declaration rows into a new clsP46ExPatDeclarations collection. It uses
    ''' the same loop, the same Null markers (-1, empty string, False and 1 January 1800) and the
    ''' same error handling as the other copy functions. The function returns True when rows were
    ''' found and False at BOF.
    ''' </summary>
    Private Function CopyRstToCollForP46ExPatDeclaration( _
                     ByRef rst As ADODB.Recordset, _
                     ByRef rcol As clsP46ExPatDeclarations) As Boolean
        
        Const cProcName As String = "CopyRstToCollForP46ExPatDeclaration"
        
        On Error GoTo Err_Handler
        
        Dim lColTemp As New clsP46ExPatDeclarations
        Dim lItem As clsP46ExPatDeclaration
        lItem = New clsP46ExPatDeclaration

        With rst
      
            If Not .BOF Then
                .MoveFirst()
                While Not .EOF
                    ' One new item is created per record, so rows missing from the recordset never
                    ' appear in the collection.
                    lItem = lColTemp.Add("")
                    If IsDBNull(rst.Fields("lngPKP46ExPatDeclaration").Value) Then
                        lItem.PKP46ExPatDeclaration = -1
                    Else
                        lItem.PKP46ExPatDeclaration = rst.Fields("lngPKP46ExPatDeclaration").Value
                    End If
                    ' A Null employee link becomes -1.
                    If IsDBNull(rst.Fields("lngFKEmployee").Value) Then
                        lItem.FKEmployee = -1
                    Else
                        lItem.FKEmployee = rst.Fields("lngFKEmployee").Value
                    End If
                    ' CBool maps 0 to False and any other number to True, and Null becomes False.
                    If IsDBNull(rst.Fields("blnEUCommonWealthCitizen").Value) Then
                        lItem.EUCommonWealthCitizen = False
                    Else
                        lItem.EUCommonWealthCitizen = CBool(rst.Fields("blnEUCommonWealthCitizen").Value)
                    End If
                    If IsDBNull(rst.Fields("strStatement").Value) Then
                        lItem.Statement = ""
                    Else
                        lItem.Statement = rst.Fields("strStatement").Value
                    End If
                    If IsDBNull(rst.Fields("blnSLoan").Value) Then
                        lItem.SLoan = False
                    Else
                        lItem.SLoan = CBool(rst.Fields("blnSLoan").Value)
                    End If
                    If IsDBNull(rst.Fields("blnEPM6Scheme").Value) Then
                        lItem.EPM6Scheme = False
                    Else
                        lItem.EPM6Scheme = CBool(rst.Fields("blnEPM6Scheme").Value)
                    End If
                    ' A Null start date becomes 1 January 1800. For example, a row without a start
                    ' date yields StartDate = #1/1/1800#.
                    If IsDBNull(rst.Fields("dtmStartDate").Value) Then
                        lItem.StartDate = #1/1/1800#
                    Else
                        lItem.StartDate = rst.Fields("dtmStartDate").Value
                    End If
                    If IsDBNull(rst.Fields("strP46ExPatStatus").Value) Then
                        lItem.P46ExPatStatus = ""
                    Else
                        lItem.P46ExPatStatus = rst.Fields("strP46ExPatStatus").Value
                    End If
                    If IsDBNull(rst.Fields("strP46ExPatError").Value) Then
                        lItem.P46ExPatError = ""
                    Else
                        lItem.P46ExPatError = rst.Fields("strP46ExPatError").Value
                    End If

                    ' A Null correlation ID becomes an empty string, so an empty ID shows that
                    ' none was recorded.
                    If IsDBNull(rst.Fields("strP46ExPatCorrelationID").Value) Then
                        lItem.P46ExPatCorrelationID = ""
                    Else
                        lItem.P46ExPatCorrelationID = rst.Fields("strP46ExPatCorrelationID").Value
                    End If
                    .MoveNext()
                End While
                lItem = Nothing
                CopyRstToCollForP46ExPatDeclaration = True
            Else
                CopyRstToCollForP46ExPatDeclaration = False
            End If

        End With

        ' Assigned after the loop, so the caller sees either the complete collection or, after a
        ' re-raised error, its previous rcol.
        rcol = lColTemp

        lItem = Nothing
        lColTemp = Nothing
Exit_Handler:
        Exit Function
          
Err_Handler:
        ' Skips statements that reference a column the recordset does not contain, so the copy
        ' continues.
        If Err.Number = 3265 Then
            Resume Next
        End If
        With Err
            ' Relabels application errors as clsQTACBL.CopyRstToCollForP46ExPatDeclaration and
            ' re-raises them, which ends the function without changing rcol.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL" & "." & cProcName
            .Raise(Err.Number, .Source, Err.Description)
        End With
        GoTo Exit_Handler


    End Function
End Class
