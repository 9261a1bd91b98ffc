' Turns ADO persisted XML into recordsets and builds filtered report recordsets for this import
' form. The XML helpers either open a recordset straight from a DOM document or write an XML
' string into an ADO stream first, and both show a message box and rethrow on failure. The two
' builders fetch a query's SQL text, move its WHERE clause out, add filters, append it again and
' run it through gobjVELRERIX. They also leave the company and other filter values in the shared
' gObjReportValues.
Option Strict Off
Option Explicit On

Imports NORSAVEL.modReports

Partial Friend Class frmCSVEmployeeImport
    Inherits System.Windows.Forms.Form

    Public Function RecordsetFromXMLDocument(ByVal XMLDOMDocument As MSXML2.DOMDocument30) As ADODB.Recordset

        Try

            Dim rst As ADODB.Recordset

            rst = New ADODB.Recordset
            ' The recordset loads its rows and schema from the DOM document, which must hold XML
            ' in the layout ADO saves recordsets in.
            rst.Open(CType(XMLDOMDocument, MSXML2.DOMDocument30))

            RecordsetFromXMLDocument = rst

            rst = Nothing

        Catch ex As Exception

            MsgBox("RecordsetFromXMLDocument " & ex.Message)
            Throw

        End Try

    End Function

    Public Function RecordsetFromXMLString(ByVal sXML As String) As ADODB.Recordset

        Try

            Dim rst As ADODB.Recordset
            Dim rstStream As ADODB.Stream

            rstStream = New ADODB.Stream
            rstStream.Open()

            ' The stream is opened with no source, so it is an empty in-memory text stream for the
            ' XML.
            rstStream.WriteText(sXML, ADODB.StreamWriteEnum.adWriteChar)

            ' Writing leaves the position at the end, so it is rewound here; otherwise
            ' Recordset.Open would start reading past the XML.
            rstStream.Position = 0

            rst = New ADODB.Recordset
            rst.Open(CType(rstStream, ADODB.Stream))

            ' The recordset has already read the stream, so the stream can be closed before the
            ' recordset is returned.
            rstStream.Close()

            rstStream = Nothing

            RecordsetFromXMLString = rst

            rst = Nothing

        Catch ex As Exception

            MsgBox("RecordsetFromXMLString " & ex.Message)
            Throw

        End Try

    End Function

    Public Function BuildrstMaxTaxWMByCompany(ByRef rstMaxTaxWMByCompany As ADODB.Recordset, ByVal vlngPKCompany As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim fOK As Boolean
        Dim strSQL As String

        Dim strWhereSQL As String
        strWhereSQL = ""
        ' This sets a property on the existing gObjReportValues without creating a new one, unlike
        ' BuildrstPensionYTDSub.
        gObjReportValues.CompanyId = vlngPKCompany

        strSQL = modMain.GetSQL("qrySelectMaxPayWMByCompany", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        modSQL.RemoveSQLClause(strWhereSQL, strSQL, "WHERE")
        ' Only the text WHERE is replaced, so the existing conditions stay in place after the
        ' company filter; with company 5, " WHERE x = 1" becomes " WHERE tblCompany.lngPKCompany =
        ' 5 AND  x = 1". If strWhereSQL has no WHERE, no company filter is added.
        strWhereSQL = Replace(strWhereSQL, "WHERE", " WHERE tblCompany.lngPKCompany = " & vlngPKCompany & " AND ")
        strSQL = strSQL & strWhereSQL

        rstMaxTaxWMByCompany = New ADODB.Recordset
        rstMaxTaxWMByCompany.LockType = ADODB.LockTypeEnum.adLockOptimistic

        fOK = gobjVELRERIX.TorteTecSelectRecordset(strSQL, rstMaxTaxWMByCompany, ADODB.LockTypeEnum.adLockOptimistic)

        BuildrstMaxTaxWMByCompany = fOK

        Exit Function

ErrLabel:
        With Err
            ' Only errors whose source is NORSAVEL are relabelled with this method's name, so
            ' callers see where they came from; other sources are kept.
            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmCSVEmployeeImport.BuildrstMaxTaxWMByCompany"

            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Function
    Public Function BuildrstPensionYTDSub(ByRef rrstPensionYTDSub As ADODB.Recordset, ByVal vlngPKCompany As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim fOK As Boolean
        Dim strSQL, strOrder As String

        Dim strWhereSQL As String
        strWhereSQL = ""
        ' A new report-values object replaces the shared one, filled from this form's department,
        ' division and location keys.
        gObjReportValues = New clsReportValues
        gObjReportValues.CompanyId = vlngPKCompany
        gObjReportValues.PKDepartment = PKDepartment
        gObjReportValues.PKDivision = PKDivision
        gObjReportValues.PKLocation = PKLocation

        strSQL = modMain.GetSQL("qryReportPensionYTDSub", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        modSQL.RemoveSQLClause(strWhereSQL, strSQL, "WHERE")

        BuildWhereSQL(strWhereSQL, "02", strSQL)
        BuildWhereSQL(strWhereSQL, "35", strSQL)
        BuildWhereSQL(strWhereSQL, "33", strSQL)

        ' The company's sort setting chooses between staff name and staff number as the second
        ' sort key.
        If gobjGlobalData.CurrentCompany.SortByStaffName Then
            strOrder = " order by strSchemeRef,strEmpName,lngPayWM"
        Else
            strOrder = " order by strSchemeRef,strEmpStaffNo,lngPayWM"
        End If
        strSQL = strSQL & strWhereSQL & strOrder

        rrstPensionYTDSub = New ADODB.Recordset
        rrstPensionYTDSub.LockType = ADODB.LockTypeEnum.adLockOptimistic

        fOK = gobjVELRERIX.TorteTecSelectRecordset(strSQL, rrstPensionYTDSub, ADODB.LockTypeEnum.adLockOptimistic)

        BuildrstPensionYTDSub = fOK

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmCSVEmployeeImport.BuildrstPension"

            End If

            ' The source is relabelled before this check, but a 3001 error then returns False and
            ' is not raised again.
            If Err.Number = 3001 Then '   No records
                BuildrstPensionYTDSub = False
                Exit Function
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Function
    Private Sub EnableControls()

        '   Enables controls after exiting Edit Mode

        On Error GoTo LbLErr
        ' The company text box is only given display styling here; no other control is changed.
        ShowControlColourTextBox(txtCompany, qgControlTypeEnum.qgControlTypedisplay)

        Exit Sub

LbLErr:


        With Err
            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmCSVEmployeeImport.EnableControls"

            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Sub
End Class
