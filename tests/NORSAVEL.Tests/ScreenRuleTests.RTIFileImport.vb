Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

''' <summary>
''' The CSV import screen's RTI files, as far as they go without SQL Server: the liability
''' spreadsheet it makes from an FPS file (one CSV row per employee, written next to the file) and
''' an EPS file it refuses.
''' </summary>
Partial Public Class ScreenRuleTests

    ''' <summary>
    ''' An FPS for 2017-18 with the given employees, each a name and the figures-to-date elements
    ''' given (such as "&lt;TaxablePay&gt;1000.00&lt;/TaxablePay&gt;"), turned into the spreadsheet
    ''' under the given culture: the rows of the CSV. The file lies in the working folder under a
    ''' plain name, since the writer turns every "/" of the path into "_".
    ''' </summary>
    Private Shared Function LiabilityRows(ByVal vstrCulture As String, ByVal ParamArray vstrEmployees()() As String) As String()
        Dim strName As String = "LiabilitySpreadsheet" & Guid.NewGuid().ToString("N")
        Dim strXml As String = "<?xml version=""1.0""?><GovTalkMessage><Header><MessageDetails><Class>HMRC-PAYE-RTI-FPS</Class></MessageDetails></Header>" &
            "<Body><IRenvelope><IRheader><Keys/></IRheader><FullPaymentSubmission><RelatedTaxYear>17-18</RelatedTaxYear>"
        For Each strEmployee() As String In vstrEmployees
            strXml &= "<Employee><EmployeeDetails><Name><Fore>" & strEmployee(0) & "</Fore><Sur>" & strEmployee(1) & "</Sur></Name></EmployeeDetails>" &
                "<Employment><PayId>" & strEmployee(1) & "</PayId><FiguresToDate>" & strEmployee(2) & "</FiguresToDate></Employment></Employee>"
        Next
        strXml &= "</FullPaymentSubmission></IRenvelope></Body></GovTalkMessage>"
        File.WriteAllText(strName & ".xml", strXml)

        Dim objCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
        Dim frmImport As New frmCSVEmployeeImport
        Try
            Thread.CurrentThread.CurrentCulture = New CultureInfo(vstrCulture)
            Run(frmImport, "CreateLiabilitySpreadsheet", strName & ".xml", New ProgressBar, New Label)
        Finally
            Thread.CurrentThread.CurrentCulture = objCulture
            frmImport.Dispose()
        End Try
        Try
            Return File.ReadAllLines(strName & ".csv").Where(Function(s) s.Length > 0).ToArray()
        Finally
            File.Delete(strName & ".xml")
            File.Delete(strName & ".csv")
        End Try
    End Function

    <Fact>
    Public Sub LiabilitySpreadsheet_UnderACommaDecimalCultureEachEmployeeGetsARow()
        Dim strRows() As String = LiabilityRows("fr-FR", {"Ann", "Ames", ""}, {"Ben", "Bell", ""})

        Assert.Equal({"Ames,Ann", "Bell,Ben"}, strRows.Select(Function(s) String.Join(",", s.Split(","c).Take(2))))
    End Sub

    <Fact>
    Public Sub LiabilitySpreadsheet_AnEmployeeWithoutTaxablePayShowsNoneNotTheOneBefore()
        Dim strRows() As String = LiabilityRows("en-GB", {"Ann", "Ames", "<TaxablePay>1000.00</TaxablePay>"}, {"Ben", "Bell", ""})

        ' Taxable pay is the last column.
        Assert.Equal({"1000.00", "0.00"}, strRows.Select(Function(s) s.Split(","c).Last()))
    End Sub

    <Fact>
    Public Sub EPSImport_AFileForAnotherYearIsRefusedAndLeftFree()
        Dim strName As String = "EPSImport" & Guid.NewGuid().ToString("N") & ".xml"
        File.WriteAllText(strName, "<?xml version=""1.0""?><GovTalkMessage><Header><MessageDetails><Class>HMRC-PAYE-RTI-EPS</Class></MessageDetails></Header>" &
            "<Body><IRenvelope><EmployerPaymentSummary><RelatedTaxYear>16-17</RelatedTaxYear></EmployerPaymentSummary></IRenvelope></Body></GovTalkMessage>")
        Dim frmImport As New frmCSVEmployeeImport
        Try
            Assert.False(CBool(Run(frmImport, "ImportEPSFile", strName, New ProgressBar, New Label)))

            ' The user may now move or delete the file: nothing holds it open.
            Using fsFile As New FileStream(strName, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            End Using
        Finally
            frmImport.Dispose()
            File.Delete(strName)
        End Try
    End Sub

End Class
