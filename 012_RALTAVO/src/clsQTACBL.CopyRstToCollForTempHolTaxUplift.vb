' Two private routines copy every row of an ADODB recordset into a newly built typed collection:
' one for temporary holiday maintenance rows and one for temporary tax code uplift rows. Each
' routine rewinds the recordset and adds one item per row through Add(""). It then maps the fields
' one by one, turning database nulls into -1 for integer fields and "" for string fields. On
' normal completion the new collection replaces the caller's reference through the ByRef
' parameter. The Boolean result tells whether the recordset had any rows.
Partial Public Class clsQTACBL

  Private Function CopyRstToCollForTempHolMaint(ByRef rst As ADODB.Recordset, _
                                                ByRef rcol As clsTempHolMaints) As Boolean
  '---------------------------------------------------------------------
  ' Procedure : CopyRstToCollForTempHolMaint
  ' DateTime  : 15/08/2011 12:18
  ' Purpose   : Copies contents of passed recordset into passed collection
  '---------------------------------------------------------------------

    On Error GoTo PROC_ERR

    Dim rcolNew As New clsTempHolMaints
    Dim robj As New clsTempHolMaint

    With rst
      ' An empty recordset is at BOF, so the function returns False, and rcol still receives the
      ' empty collection at PROC_EXIT.
      If Not .BOF Then
        ' Rewinding first means rows the caller already moved past are still copied; the recordset
        ' is left at EOF afterwards.
        .MoveFirst()
        Do While Not .EOF
          ' Add returns the item it created, so robj now refers to an item inside rcolNew and the
          ' instance made by its New declaration is dropped.
          robj = rcolNew.Add("")

          ' A null becomes -1, so a stored -1 and a null read the same afterwards; for example, a
          ' null lngHolidayTaken gives HolidayTaken = -1.
          If IsDBNull(rst.Fields("lngPKTempHolMaint").Value) Then
            robj.PKTempHolMaint = -1
          Else
            robj.PKTempHolMaint = CInt(rst.Fields("lngPKTempHolMaint").Value)
          End If
          If IsDBNull(rst.Fields("strEmployeeNumber").Value) Then
            robj.EmployeeNumber = ""
          Else
            robj.EmployeeNumber = CStr(rst.Fields("strEmployeeNumber").Value)
          End If
          If IsDBNull(rst.Fields("strEmployeeName").Value) Then
            robj.EmployeeName = ""
          Else
            robj.EmployeeName = CStr(rst.Fields("strEmployeeName").Value)
          End If
          If IsDBNull(rst.Fields("lngPreviousEntitlement").Value) Then
            robj.PreviousEntitlement = -1
          Else
            robj.PreviousEntitlement = CInt(rst.Fields("lngPreviousEntitlement").Value)
          End If
          If IsDBNull(rst.Fields("lngHolidayTaken").Value) Then
            robj.HolidayTaken = -1
          Else
            robj.HolidayTaken = CInt(rst.Fields("lngHolidayTaken").Value)
          End If
          If IsDBNull(rst.Fields("lngHolidayCF").Value) Then
            robj.HolidayCF = -1
          Else
            robj.HolidayCF = CInt(rst.Fields("lngHolidayCF").Value)
          End If
          If IsDBNull(rst.Fields("lngAdjustedEntitlement").Value) Then
            robj.AdjustedEntitlement = -1
          Else
            robj.AdjustedEntitlement = CInt(rst.Fields("lngAdjustedEntitlement").Value)
          End If

          ' Without this step EOF is never reached and the loop adds items forever.
          .MoveNext()
        Loop
        robj = Nothing
        CopyRstToCollForTempHolMaint = True
      Else
        CopyRstToCollForTempHolMaint = False
      End If
    End With

PROC_EXIT:
    ' The caller's collection is replaced rather than added to, so any items it held before the
    ' call are not in the result.
    rcol = rcolNew
    robj = Nothing
    rcolNew = Nothing
    Exit Function

PROC_ERR:
    ' For error 3265 execution resumes at the statement after the one that failed, so the copy
    ' carries on and that property keeps whatever value it had.
    If Err.Number = 3265 Then
        Resume Next
    End If
    ' Only errors whose source is this application get this routine's name; errors raised by other
    ' components keep their own source.
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
        Err.Source = "clsQTACBL.CopyRstToCollForTempHolMaint"
    End If
    ' Re-raising here skips PROC_EXIT, so rcol is left unchanged when the copy fails.
    Err.Raise(Err.Number, Err.Source, Err.Description)

  End Function

  Private Function CopyRstToCollForTempTaxCodeUplift(ByRef rst As ADODB.Recordset, _
                                                     ByRef rcol As clsTempTaxCodeUplifts) As Boolean
  '---------------------------------------------------------------------
  ' Procedure : CopyRstToCollForTempTaxCodeUplift
  ' DateTime  : 18/02/2011 10:49
  '---------------------------------------------------------------------

    On Error GoTo PROC_ERR

    Dim rcolNew As New clsTempTaxCodeUplifts
    Dim robj As New clsTempTaxCodeUplift


    With rst
      If Not .BOF Then
        .MoveFirst()
        Do While Not .EOF
          robj = rcolNew.Add("")

          ' Same null handling as the holiday routine: integer keys such as the primary key and
          ' company key become -1, and text fields become "".
          If IsDBNull(rst.Fields("lngPKTempTaxCodeUplift").Value) Then
            robj.PKTempTaxCodeUplift = -1
          Else
            robj.PKTempTaxCodeUplift = CInt(rst.Fields("lngPKTempTaxCodeUplift").Value)
          End If

          If IsDBNull(rst.Fields("lngFKCompany").Value) Then
            robj.FKCompany = -1
          Else
            robj.FKCompany = CInt(rst.Fields("lngFKCompany").Value)
          End If

          If IsDBNull(rst.Fields("strEmployeeNumber").Value) Then
            robj.EmployeeNumber = ""
          Else
            robj.EmployeeNumber = CStr(rst.Fields("strEmployeeNumber").Value)
          End If
          If IsDBNull(rst.Fields("strEmployeeName").Value) Then
            robj.EmployeeName = ""
          Else
            robj.EmployeeName = CStr(rst.Fields("strEmployeeName").Value)
          End If
          If IsDBNull(rst.Fields("strOldTaxCode").Value) Then
            robj.OldTaxCode = ""
          Else
            robj.OldTaxCode = CStr(rst.Fields("strOldTaxCode").Value)
          End If
          If IsDBNull(rst.Fields("strNewTaxCode").Value) Then
            robj.NewTaxCode = ""
          Else
            robj.NewTaxCode = CStr(rst.Fields("strNewTaxCode").Value)
          End If

          .MoveNext()
        Loop
        robj = Nothing
        CopyRstToCollForTempTaxCodeUplift = True
      Else
        CopyRstToCollForTempTaxCodeUplift = False
      End If
    End With

PROC_EXIT:
    ' As above, rcol gets the new collection even when the recordset had no rows and False is
    ' returned.
    rcol = rcolNew
    robj = Nothing
    rcolNew = Nothing
    Exit Function

PROC_ERR:
    If Err.Number = 3265 Then
        Resume Next
    End If
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
        Err.Source = "clsQTACBL.CopyRstToCollForTempTaxCodeUplift"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)

  End Function


End Class
