Imports VELRERIX
Imports Xunit

Public Class BusinessLogicTests

  Private Const mstr_NAME_CHARACTERS As String = "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-"
  Private Const mstr_ADDRESS_CHARACTERS As String = "ABCDEFGHIJKLMNOQPRSTUVWXYZabcdefghijklmnopqrstuvwxyz1234567890 .,-()/=!%&*;<>'+:?"

  <Fact>
  Public Sub ValidatesNamesAndAddressesAgainstTheCallersCharacters()
    Dim objBL As New clsQTACBL

    Assert.True(objBL.ValidateName("O'Neil-Smith", mstr_NAME_CHARACTERS))
    Assert.True(objBL.ValidateName("Mary Ann", mstr_NAME_CHARACTERS))
    Assert.False(objBL.ValidateName("Smith2", mstr_NAME_CHARACTERS))
    Assert.True(objBL.ValidateAddress("Flat 2, 10 High St.", mstr_ADDRESS_CHARACTERS))
    Assert.False(objBL.ValidateAddress("Flat #2", mstr_ADDRESS_CHARACTERS))
  End Sub

  <Fact>
  Public Sub ValidatesTheEmployerReferenceAndSaysWhatIsWrong()
    Dim objBL As New clsQTACBL
    Dim strError As String = ""

    Assert.True(objBL.ValidateTaxRefOfficeNumber("123", strError))
    Assert.False(objBL.ValidateTaxRefOfficeNumber("12A", strError))
    Assert.Equal("HMRC Office Number must be 3 digits in length.", strError)

    Assert.True(objBL.ValidateEmpPayRef("R229", strError))
    Assert.False(objBL.ValidateEmpPayRef("", strError))
    Assert.Equal("Employer PAYE Ref does not exist.", strError)
    Assert.False(objBL.ValidateEmpPayRef("AB12345678X", strError))
    Assert.Equal("Employer PAYE Ref must be between 1 and 10 characters.", strError)
    Assert.False(objBL.ValidateEmpPayRef("R2/29", strError))
    Assert.Equal("Employer PAYE Ref contains invalid characters.", strError)
  End Sub

  <Fact>
  Public Sub RefusesAnNINumberWithASignAmongItsDigits()
    Assert.True(modFunctions.IsValidNINumber("AB123456C"))
    Assert.False(modFunctions.IsValidNINumber("AB12+456C"))
  End Sub

  <Fact>
  Public Sub ChecksALeavingDateAgainstTheTaxYearItIsGiven()
    Dim strMsg As String = ""

    Assert.True(modFunctions.ValidateLeavingDate(#8/15/2024#, strMsg, False, "2024"))
    Assert.Equal("", strMsg)
  End Sub

  <Fact>
  Public Sub CopiesEveryStoredValueFromOneEntityToAnother()
    Dim objBL As New clsQTACBL
    Dim objSource As New clsCompany
    Dim objTarget As Object = New clsCompany

    objSource.PKCompany = 7
    objSource.CompanyName = "Acme Ltd"
    objSource.TaxRef = "R229"

    Assert.True(objBL.CopyTableObjectValues("Company", objSource, objTarget))
    Assert.Equal(7, CInt(objTarget.PKCompany))
    Assert.Equal("Acme Ltd", objTarget.CompanyName)
    Assert.Equal("R229", objTarget.TaxRef)
    Assert.False(objBL.CopyTableObjectValues("NoSuchEntity", objSource, objTarget))
  End Sub

  <Fact>
  Public Sub CopiesRTIDetailsRowsIntoRTIDetailsEntities()
    Dim objBL As New clsQTACBL
    Dim tblRows As New Data.DataTable
    Dim rstRows As New ADODB.Recordset
    Dim colRTIDetails As Object = New clsRTIDetailss

    tblRows.Columns.Add("lngPKRTIDetails", GetType(Integer))
    tblRows.Columns.Add("lngFKRTILog", GetType(Integer))
    tblRows.Columns.Add("strCompanyNames", GetType(String))
    tblRows.Rows.Add(5, 9, "Acme Ltd")
    GetType(ADODB.Recordset).GetMethod("Load", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(rstRows, {tblRows, Nothing})

    Assert.True(objBL.ReturnCollectionOfEntities("RTIDetails", rstRows, colRTIDetails))
    Assert.Equal(1, CInt(colRTIDetails.Count))
    Assert.Equal(9L, CLng(colRTIDetails.Item(1).FKRTILog))
    Assert.Equal("Acme Ltd", colRTIDetails.Item(1).CompanyNames)
  End Sub

  <Fact>
  Public Sub ASelectWithoutAReachableServerRaisesThroughTheHandler()
    Dim objBL As New clsQTACBL
    Dim colCompanys As New clsCompanys

    Assert.False(objBL.TorteTecOpenConnection("Payroll", "", "", "", "localhost,1", "", "sa", "1", False))
    Dim objError = Assert.ThrowsAny(Of Exception)(Sub() objBL.TorteTecSelectEntity("Company", 1, colCompanys))
    Assert.IsNotType(Of NullReferenceException)(objError)
    Assert.Equal(0, colCompanys.Count)
  End Sub

  <Fact>
  Public Sub GivesTheDayNumberUnderMonthFirstRegionalSettings()
    Dim objCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
    Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
    Try
      Assert.Equal(1, CDate2Julian(#1/1/1952#))
    Finally
      Threading.Thread.CurrentThread.CurrentCulture = objCulture
    End Try
  End Sub

  <Fact>
  Public Sub GivesTheXMLDateUnderMonthFirstRegionalSettings()
    Dim objCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
    Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
    Try
      Assert.Equal("2014-04-25", New clsQTACBL().ConvertDateToXMLDateString(#4/25/2014#))
    Finally
      Threading.Thread.CurrentThread.CurrentCulture = objCulture
    End Try
  End Sub

  <Fact>
  Public Sub AFebruaryMonthPeriodEndsOnTheLastDayOfALeapYearFebruary()
    Dim objImport As New clsImportFromTempCompany
    Dim dtmStart As Date
    Dim dtmEnd As Date
    Dim dtmPayDate As Date

    Assert.True(objImport.CalcDatesForMonth(2019, 11, dtmStart, dtmEnd, dtmPayDate))
    Assert.Equal(New Date(2020, 2, 1), dtmStart)
    Assert.Equal(New Date(2020, 2, 29), dtmEnd)
    Assert.Equal(New Date(2020, 2, 29), dtmPayDate)
  End Sub

End Class
