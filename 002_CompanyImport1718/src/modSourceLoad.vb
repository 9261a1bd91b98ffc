' Reads a company's EmployeeAEO.csv file and adds one AEO object to the caller's collection for
' each data row whose first column matches the given employee number. Each row is read, its first
' column is normalised and compared, and matching rows are split field by field into up to 16
' properties. The header line is skipped. The function returns True once the whole file is read,
' and any error is raised again with this routine named as its source.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.ControlChars
Imports System.IO



Partial Module modSource


  ''' <summary>
  ''' populate the clssourceemployeeAEOs Class from the AEO CSV file
  ''' </summary>
  ''' <param name="rcolSourceEmployeeAEOs">A Collection of Source AEO Class objects</param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Function PopulateSourceEmployeeAEOs(ByVal vstrSourceDirectory As String, _
                                             ByVal vstrCompanyName As String, _
                                             ByVal vstrEmployeeNumber As String, _
                                             ByRef rcolSourceEmployeeAEOs As clsSourceEmpAEOs, _
                                             ByRef rblnAlphaNumericStaffNumber As Boolean) As Boolean

    Dim strData As String
    Dim objFSO As Scripting.FileSystemObject
    Dim objTextStream As Scripting.TextStream = Nothing
    Dim objEmployeeAEO As clsSourceEmpAEO = Nothing
    Dim strSourceSystemPath As String
    Dim intEmployeeCodeLen As Integer
    Dim strEmployeeCode As String
    Dim blnFirstRecord As Boolean
    Dim intTestStart As Integer
    Dim strTest As String = ""
    Dim strDelimeter As String

    PopulateSourceEmployeeAEOs = False

    Try


      ' The company name is joined straight onto the directory, so the directory must already end
      ' with a path separator.
      strSourceSystemPath = vstrSourceDirectory & vstrCompanyName

      If rcolSourceEmployeeAEOs Is Nothing Then rcolSourceEmployeeAEOs = New clsSourceEmpAEOs

      objFSO = New Scripting.FileSystemObject

      ' With create set to True, a missing file is created empty, so the loop reads nothing and
      ' the function still returns True. Format 0 opens the file as ASCII.
      objTextStream = objFSO.OpenTextFile(strSourceSystemPath & "\EmployeeAEO.csv", Scripting.IOMode.ForReading, True, 0)

      blnFirstRecord = True
      Do While Not objTextStream.AtEndOfStream
        ' The first line is taken as a header and discarded. If the file holds only a header, the
        ' loop ends there.
        If blnFirstRecord Then
          blnFirstRecord = False
          strDATA = objTextStream.ReadLine
          If Not objTextStream.AtEndOfStream Then
            strDATA = objTextStream.ReadLine
          Else
            Exit Do
          End If
        Else
          strDATA = objTextStream.ReadLine
        End If

        intTestStart = InStr(1, strDATA, ",")
        If intTestStart > 0 Then
          strTest = Left(strDATA, intTestStart - 1)
        End If

        strEmployeeCode = Trim(strTest)
        intEmployeeCodeLen = Len(Trim(vstrEmployeeNumber))
        If rblnAlphaNumericStaffNumber Then
          strEmployeeCode = Trim(strEmployeeCode)
        Else
          ' For numeric staff numbers, pad with zeros and keep the rightmost characters so both
          ' codes have the same length, unless that would drop non-zero digits. For example,
          ' employee "00123" and file code "123" give "00000123", and the right 5 characters are "00123".
          strEmployeeCode = Trim(strEmployeeCode)
          ' If the employee number is blank, the length is 0 and Right returns "". Every row then
          ' matches at the comparison below. If the file code is "4123" and the employee is "123",
          ' the extra part "4" is not all zeros, so the code stays "4123" and does not match.
          If intEmployeeCodeLen = 0 OrElse Len(strEmployeeCode) <= intEmployeeCodeLen OrElse Replace(Left(strEmployeeCode, Len(strEmployeeCode) - intEmployeeCodeLen), "0", "") = "" Then
            strEmployeeCode = Right(StrDup((intEmployeeCodeLen), "0") & strEmployeeCode, intEmployeeCodeLen)
          End If
        End If


        If strEmployeeCode = Trim(vstrEmployeeNumber) Then
          ' Each matching row adds a new object, so repeated rows for the same employee give
          ' repeated entries.
          objEmployeeAEO = rcolSourceEmployeeAEOs.Add("")
          With objEmployeeAEO
            ' Each pass takes one field off the front of strDATA. The Select matches intCount
            ' against the _eSourceEmpAEOFields values, so the numbering of that enum sets the
            ' column order.
            For intCount As Integer = 1 To 16
              strTest = ""
              strDelimeter = Left(strDATA, 1)
              intTestStart = InStr(1, strDATA, ",")
              If intTestStart > 0 Then
                strTest = Left(strDATA, intTestStart - 1)
              Else
                strTest = strDATA
              End If

              ' For a quoted field such as "Smith, J",5 the closing quote is at position 10, so
              ' strTest holds the quoted text and intTestStart becomes 11. The trim below then
              ' resumes at "5", and the comma inside the quotes does not split the field.
              If strDelimeter = Chr(34) Then
                'first char is a " so we are looking for the next "
                If intTestStart = 0 Then
                Else
                  intTestStart = InStr(2, strDATA, Chr(34))
                  If intTestStart > 0 Then
                    strTest = Left(strDATA, intTestStart)
                    intTestStart = intTestStart + 1
                  End If
                End If
                strTest = Replace(strTest, Chr(34), "")
              End If

              strTest = Trim(strTest)

              Select Case intCount
                Case _eSourceEmpAEOFields.StaffNo
                  .StaffNo = strTest
                Case _eSourceEmpAEOFields.AEOType
                  .AEOType = strTest
                Case _eSourceEmpAEOFields.LoanAmount
                  .LoanAmount = strTest
                Case _eSourceEmpAEOFields.BFLoanAmount
                  .BFLoanAmount = strTest
                Case _eSourceEmpAEOFields.LoanDeduction
                  .LoanDeduction = strTest
                Case _eSourceEmpAEOFields.BFLoanDeduction
                  .BFLoanDeduction = strTest
                Case _eSourceEmpAEOFields.RBStartDate
                  ' A blank start date gets a fixed default date instead of an empty string. With
                  ' Option Strict Off, other text is converted to a date when it is assigned.
                  If strTest = "" Then _
                    .RBStartDate = #1/1/1800# Else _
                    .RBStartDate = strTest
                Case _eSourceEmpAEOFields.AEOReferenceNumber
                  .AEOReferenceNumber = strTest
                Case _eSourceEmpAEOFields.AEODateOfIssue
                  If strTest = "" Then _
                    .AEODateOfIssue = #1/1/2100# Else _
                    .AEODateOfIssue = strTest
                Case _eSourceEmpAEOFields.AEODateReceived
                  If strTest = "" Then _
                    .AEODateReceived = #1/1/2100# Else _
                    .AEODateReceived = strTest
                Case _eSourceEmpAEOFields.FinshDate
                  If strTest = "" Then _
                    .FinishDate = #1/1/2100# Else _
                    .FinishDate = strTest
                Case _eSourceEmpAEOFields.AOEIssuingBodyRef
                  .AOEIssuingBodyReference = strTest
                Case _eSourceEmpAEOFields.AEOAdminCharge
                  .AEOApplyAdminCharge = strTest
                Case _eSourceEmpAEOFields.HoldBackAlternativeLoanBal
                  .ProtectedEarnings = strTest
                Case _eSourceEmpAEOFields.PaymentsFinished
                  .PaymentsFinished = strTest
                Case _eSourceEmpAEOFields.CAOEARequired
                  .CAOEARequired = strTest
              End Select

              ' The consumed field and its comma are dropped. Once no comma remains, the rest of
              ' the line is used up, and any later fields are read as blanks.
              If intTestStart > 0 Then
                strDATA = Mid(strDATA, intTestStart + 1)
              Else
                strDATA = ""
              End If
            Next
          End With
        End If
      Loop

      ' The stream is set to Nothing after closing, so the Finally block does not close it a
      ' second time.
      objTextStream.Close()
      objTextStream = Nothing
      objFSO = Nothing

      PopulateSourceEmployeeAEOs = True

    Catch objException As Exception
      ' The source is replaced only while it still shows the application title. A more specific
      ' source set by a called routine is kept when the error is raised again.
      If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
        Err.Source = "modSource.PopulateSourceEmployeeAEOs"
      End If
      Err.Raise(Err.Number, Err.Source, Err.Description)
    Finally
      If Not objTextStream Is Nothing Then objTextStream.Close()
    End Try

  End Function


End Module
