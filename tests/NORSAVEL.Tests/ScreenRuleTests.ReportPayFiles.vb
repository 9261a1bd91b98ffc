Imports System.IO
Imports System.Reflection
Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    ''' <summary>Runs one of modReports' own (private) routines, as the BACS run does.</summary>
    Private Shared Function RunReports(ByVal vstrRoutine As String, ByVal ParamArray vobjArgs() As Object) As Object
        Return GetType(modReports).GetMethod(vstrRoutine, BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, vobjArgs)
    End Function

    ''' <summary>A new, empty folder for the payment file, named as frmBACS names it.</summary>
    Private Shared Sub NewPaymentFile()
        gobjGlobalData.FilePath = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        gobjGlobalData.FileName = "PAY.txt"
        gObjReportValues = New clsReportValues
    End Sub

    Private Shared Function PaymentFileLines() As String()
        Return File.ReadAllLines(gobjGlobalData.FilePath & gobjGlobalData.FileName)
    End Function

    <Fact>
    Public Sub BACSFile_CrownLineWritesEachPaymentOnceInItsSixFields()
        NewPaymentFile()
        RunReports("CreateBACSFileTitle", "Acme Ltd", "1", "month3", "3", "", "", "", CInt(VELRERIX.modEnums.qgBACSFormatEnum.qgCrownLine), "M")

        ' J Smith, 12-34-56 12345678, paid 100.00, roll number ROLL1.
        Assert.True(CBool(RunReports("SetLineofFile", "12-34-56", "12345678", "100.00", "ROLL1", VELRERIX.modEnums.qgBACSFormatEnum.qgCrownLine,
            "J SMITH", "", "", "", "month3", "", "", "", "Acme Ltd")))

        Assert.Equal({"month3.;J SMITH;123456;12345678;000000100.00;ROLL1           "}, PaymentFileLines())
    End Sub

    <Fact>
    Public Sub BACSFile_UniversityHeaderAfterTheYearEndTakesTheNewYearAndItsDay()
        NewPaymentFile()
        ' Processed on 2 January of next year; day numbers count from 0 on 1 January.
        gObjReportValues.ProcessingDate = New Date(Today.Year + 1, 1, 2).ToString("dd/MM/yyyy")

        RunReports("CreateBACSFileTitle", "Acme Ltd", "1", "month9", "9", "", "", "", CInt(VELRERIX.modEnums.qgBACSFormatEnum.qgUniversity2), "M")

        Assert.Equal({"UHL1 " & (Today.Year + 1 - 2000) & "001"}, PaymentFileLines())
    End Sub

    <Fact>
    Public Sub AutoPayFile_ANameWithACommaKeepsTheNatWestLineToItsTwelveColumns()
        NewPaymentFile()
        Directory.CreateDirectory(gobjGlobalData.FilePath)
        GetType(modReports).GetField("mlngFreefile", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, FreeFile())

        RunReports("SetAutoPayLineofFile", VELRERIX.modEnums.qgBACSFormatEnum.qgNatWest, "31/03/17", "1234567", "123456", "Smith, J",
            "7654321", "654321", "REF1", "100.00")

        Assert.Equal({"31/03/17,REF1,01234567,00,123456,Smith  J,07654321,00,654321,REF1,100.00,N"}, PaymentFileLines())
    End Sub

    <Fact>
    Public Sub SEBFile_ARunWithNoPaymentsWritesAnEmptyFile()
        NewPaymentFile()
        Directory.CreateDirectory(gobjGlobalData.FilePath)
        ' The payment query answered with no rows.
        Dim rstPayments As New ADODB.Recordset
        GetType(ADODB.Recordset).GetMethod("Load", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(rstPayments, {New Data.DataTable, Nothing})

        Assert.True(CBool(RunReports("BuildSEB", VELRERIX.modEnums.qgBACSFormatEnum.qgSEB, rstPayments, True, False, False, 0, 0.0)))
        Assert.Empty(PaymentFileLines())
    End Sub

End Class
