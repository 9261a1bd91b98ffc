using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Xml.Serialization;
using BRASAVEL;
using BRASAVEL.Functions.FPS1718;
using GalneRen.Generic;
using OfficeOpenXml;
using Xunit;
using SharedType = GalneRen.Generic.Enums.MessageType;

namespace BRASAVEL.Tests
{
    /// <summary>
    /// The business layer's jobs that run without SQL Server, as its callers drive them.
    /// </summary>
    public class BRASAVELTests
    {
        private static string NewFolder()
        {
            string strFolder = Path.Combine(Path.GetTempPath(), "BRASAVEL.Tests." + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(strFolder);
            return strFolder;
        }

        [Fact]
        public void FPS_OneEmployeesPay_HMRCElementNames_ReadBackToEmployeeFields()
        {
            IRenvelope objEnvelope = new IRenvelope
            {
                IRheader = new IRheader { PeriodEnd = new DateTime(2017, 5, 5), Sender = IRheaderSender.Employer },
                FullPaymentSubmission = new FullPaymentSubmission
                {
                    EmpRefs = new FullPaymentSubmissionEmpRefs { OfficeNo = "123", PayeRef = "AB456", AORef = "123PA00045678" },
                    Items = new object[]
                    {
                        new FullPaymentSubmissionEmployee
                        {
                            EmployeeDetails = new FullPaymentSubmissionEmployeeEmployeeDetails
                            {
                                NINO = "AB123456C",
                                Name = new FullPaymentSubmissionEmployeeEmployeeDetailsName { Ttl = "Ms", Fore = new[] { "Jane", "Ann" }, Sur = "Smith" },
                                Address = new FullPaymentSubmissionEmployeeEmployeeDetailsAddress { Line = new[] { "1 High Street", "Leeds" }, Item = "LS1 1AA", ItemElementName = ItemChoiceType1.UKPostcode },
                                BirthDate = new DateTime(1980, 2, 1),
                                Gender = FullPaymentSubmissionEmployeeEmployeeDetailsGender.F
                            },
                            Employment = new[]
                            {
                                new FullPaymentSubmissionEmployeeEmployment
                                {
                                    PayId = "E001",
                                    FiguresToDate = new FullPaymentSubmissionEmployeeEmploymentFiguresToDate { TaxablePay = 2500m, TotalTax = 288m },
                                    Payment = new FullPaymentSubmissionEmployeeEmploymentPayment
                                    {
                                        PayFreq = FullPaymentSubmissionEmployeeEmploymentPaymentPayFreq.M1,
                                        PmtDate = new DateTime(2017, 4, 28),
                                        Item = "1",
                                        ItemElementName = ItemChoiceType3.MonthNo,
                                        PeriodsCovered = "1",
                                        HoursWorked = FullPaymentSubmissionEmployeeEmploymentPaymentHoursWorked.C,
                                        TaxCode = new FullPaymentSubmissionEmployeeEmploymentPaymentTaxCode { Value = "1150L" },
                                        TaxablePay = 2500m,
                                        TaxDeductedOrRefunded = 288m
                                    },
                                    NIlettersAndValues = new[]
                                    {
                                        new FullPaymentSubmissionEmployeeEmploymentNIlettersAndValues { NIletter = FullPaymentSubmissionEmployeeEmploymentNIlettersAndValuesNIletter.A }
                                    }
                                }
                            }
                        }
                    }
                }
            };

            StringWriter objWriter = new StringWriter();
            new XmlSerializer(typeof(IRenvelope)).Serialize(objWriter, objEnvelope);
            string strXml = objWriter.ToString();
            const string strNS = "xmlns=\"http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1\"";
            Assert.Contains(strNS, strXml);
            foreach (string strElement in new[] { "<EmpRefs>", "<OfficeNo>123</OfficeNo>", "<Employee>", "<EmployeeDetails>", "<NINO>AB123456C</NINO>",
                                                  "<Fore>Jane</Fore>", "<Fore>Ann</Fore>", "<Sur>Smith</Sur>", "<Line>1 High Street</Line>",
                                                  "<UKPostcode>LS1 1AA</UKPostcode>", "<BirthDate>1980-02-01</BirthDate>", "<Gender>F</Gender>",
                                                  "<Employment>", "<PayId>E001</PayId>", "<Payment>", "<PayFreq>M1</PayFreq>", "<PmtDate>2017-04-28</PmtDate>",
                                                  "<MonthNo>1</MonthNo>", "<TaxablePay>2500</TaxablePay>", "<NIletter>A</NIletter>" })
            {
                Assert.Contains(strElement, strXml);
            }

            // As the import gets it: the envelope inside a GovTalk Body, read back from a file.
            string strPath = Path.Combine(NewFolder(), "fps.xml");
            File.WriteAllText(strPath, "<GovTalkMessage><Body>" + strXml.Substring(strXml.IndexOf("<IRenvelope", StringComparison.Ordinal)) + "</Body></GovTalkMessage>");
            clsFPS1718 objFPS = new clsFPS1718();
            IRenvelope objRead = new IRenvelope();
            Assert.True(objFPS.DeserializeFPS(strPath, ref objRead));
            List<clsEmployee.clsEmployeeExport.clsEmployeeExportFields> lstEmployee = new List<clsEmployee.clsEmployeeExport.clsEmployeeExportFields>();
            List<clsMessage> lsMessage = new List<clsMessage>();
            Assert.True(objFPS.ConvertFPSObjectToEmployeeList(objRead, ref lstEmployee, ref lsMessage));

            clsEmployee.clsEmployeeExport.clsEmployeeExportFields objEmployee = Assert.Single(lstEmployee);
            Assert.Equal("E001", objEmployee.strStaffNo);
            Assert.Equal("Ms", objEmployee.strTitle);
            Assert.Equal("Jane Ann", objEmployee.strForenames);
            Assert.Equal("Smith", objEmployee.strSurname);
            Assert.Equal("AB123456C", objEmployee.strNINumber);
            Assert.Equal("1 High Street", objEmployee.strAddress1);
            Assert.Equal("LS1 1AA", objEmployee.strPostcode);
            Assert.Equal("01/02/1980", objEmployee.strDOB);
            Assert.Equal("F", objEmployee.strGender);
            Assert.Equal("1150L", objEmployee.strCurTaxCode);
            Assert.Equal("A", objEmployee.strNICode);
            Assert.Equal("NO", objEmployee.strDirector);
            Assert.Equal("", objEmployee.strLeaveDate);
        }

        [Fact]
        public void FPS_EmployeeWithoutAddressAndTwoNILetters_KeepsDetailsAndEveryNILetter()
        {
            // An employee with no Address element (it is optional; BirthDate and Gender are not)
            // whose employment carries two NI letters.
            FullPaymentSubmissionEmployee objFPSEmployee = new FullPaymentSubmissionEmployee
            {
                EmployeeDetails = new FullPaymentSubmissionEmployeeEmployeeDetails
                {
                    NINO = "AB123456C",
                    Name = new FullPaymentSubmissionEmployeeEmployeeDetailsName { Fore = new[] { "John" }, Sur = "Brown" },
                    BirthDate = new DateTime(1975, 6, 30),
                    Gender = FullPaymentSubmissionEmployeeEmployeeDetailsGender.M
                },
                Employment = new[]
                {
                    new FullPaymentSubmissionEmployeeEmployment
                    {
                        PayId = "E002",
                        FiguresToDate = new FullPaymentSubmissionEmployeeEmploymentFiguresToDate { TaxablePay = 2500m, TotalTax = 288m },
                        Payment = new FullPaymentSubmissionEmployeeEmploymentPayment
                        {
                            PayFreq = FullPaymentSubmissionEmployeeEmploymentPaymentPayFreq.M1,
                            PmtDate = new DateTime(2017, 4, 28),
                            Item = "1",
                            ItemElementName = ItemChoiceType3.MonthNo,
                            PeriodsCovered = "1",
                            HoursWorked = FullPaymentSubmissionEmployeeEmploymentPaymentHoursWorked.C,
                            TaxCode = new FullPaymentSubmissionEmployeeEmploymentPaymentTaxCode { Value = "1150L" },
                            TaxablePay = 2500m,
                            TaxDeductedOrRefunded = 288m
                        },
                        NIlettersAndValues = new[]
                        {
                            new FullPaymentSubmissionEmployeeEmploymentNIlettersAndValues { NIletter = FullPaymentSubmissionEmployeeEmploymentNIlettersAndValuesNIletter.A, EmpeeContribnsYTD = 98.20m, TotalEmpNICYTD = 120.50m },
                            new FullPaymentSubmissionEmployeeEmploymentNIlettersAndValues { NIletter = FullPaymentSubmissionEmployeeEmploymentNIlettersAndValuesNIletter.M, EmpeeContribnsYTD = 10.00m, TotalEmpNICYTD = 12.00m }
                        }
                    }
                }
            };
            IRenvelope objEnvelope = new IRenvelope { FullPaymentSubmission = new FullPaymentSubmission { Items = new object[] { objFPSEmployee } } };
            clsFPS1718 objFPS = new clsFPS1718();

            List<clsEmployee.clsEmployeeExport.clsEmployeeExportFields> lstEmployee = new List<clsEmployee.clsEmployeeExport.clsEmployeeExportFields>();
            List<clsMessage> lsMessage = new List<clsMessage>();
            Assert.True(objFPS.ConvertFPSObjectToEmployeeList(objEnvelope, ref lstEmployee, ref lsMessage));
            clsEmployee.clsEmployeeExport.clsEmployeeExportFields objEmployee = Assert.Single(lstEmployee);
            Assert.Equal("", objEmployee.strAddress1);
            Assert.Equal("30/06/1975", objEmployee.strDOB);
            Assert.Equal("M", objEmployee.strGender);
            Assert.Equal("Mr", objEmployee.strTitle);

            // Every NI letter's brought-forward figures, numbered within the employee.
            List<clsEmployeeBFNI.clsEmployeeBFNIExport.clsEmployeeBFNIExportFields> lstBFNI = new List<clsEmployeeBFNI.clsEmployeeBFNIExport.clsEmployeeBFNIExportFields>();
            Assert.True(objFPS.ConvertFPSObjectToEmployeeBFNIList(objEnvelope, ref lstBFNI));
            Assert.Equal(new[] { "A", "M" }, lstBFNI.ConvertAll(o => o.strNICode));
            Assert.Equal(new[] { 1, 2 }, lstBFNI.ConvertAll(o => o.intNICodeOrder));
            Assert.Equal(22.00m, lstBFNI[1].decNITotal);

            // The 2016-17 reader, the same employee details without an address.
            clsEmployee.clsEmployeeExport.clsEmployeeExportFields objEmployee1617 = new clsEmployee.clsEmployeeExport.clsEmployeeExportFields();
            Assert.True(new clsFPS1617().ConvertEmployeeDetailsToEmployee(ref objEmployee1617, new BRASAVEL.Functions.FPS1617.FullPaymentSubmissionEmployee
            {
                EmployeeDetails = new BRASAVEL.Functions.FPS1617.FullPaymentSubmissionEmployeeEmployeeDetails
                {
                    Name = new BRASAVEL.Functions.FPS1617.FullPaymentSubmissionEmployeeEmployeeDetailsName { Sur = "Brown" },
                    BirthDate = new DateTime(1975, 6, 30),
                    Gender = BRASAVEL.Functions.FPS1617.FullPaymentSubmissionEmployeeEmployeeDetailsGender.F
                }
            }));
            Assert.Equal("30/06/1975", objEmployee1617.strDOB);
            Assert.Equal("F", objEmployee1617.strGender);
        }

        [Fact]
        public void StatePensionAge_WomenBornMayToJune1953AndMenBornMarchToApril1954()
        {
            // Pensions Act 2011 bands: born 06/05/1953-05/06/1953 (women) reach pension age on
            // 06/11/2016; born 06/03/1954-05/04/1954 (men) on 06/09/2019.
            clsEmployee objEmployee = new clsEmployee();
            Assert.Equal(63, objEmployee.GetRetirementAge(new DateTime(1953, 5, 20), true));
            Assert.Equal(65, objEmployee.GetRetirementAge(new DateTime(1954, 3, 20), false));
            Assert.False(objEmployee.IsEmployeeRetired(new DateTime(1953, 5, 20), new DateTime(2016, 11, 5), true));
            Assert.True(objEmployee.IsEmployeeRetired(new DateTime(1953, 5, 20), new DateTime(2016, 11, 6), true));
        }

        [Fact]
        public void Validate_NICodeH_EmployeeAged25_Refused()
        {
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();
            Assert.False(new clsEmployeeValidate().ValidateNICode("H", true, DateTime.Today.AddYears(1), DateTime.Today.AddYears(-25).AddDays(-1), ref lsBLLMessage));
            Assert.Equal("Employee must be under 25 to have a H NI code.", Assert.Single(lsBLLMessage).MessageDescription);
        }

        [Fact]
        public void Validate_NINumberWithSuffixD_Accepted()
        {
            Assert.True(new BRASAVEL.clsValidate().IsValidNINumberEnd("AB123456D"));
        }

        [Fact]
        public void Pension_FortnightlyAndFourWeeklyPay_GiveTwoAndFourPensionWeeks()
        {
            Assert.Equal(2, clsPayPensionFund.GetPensionWeeksFromPayFrequency(GalneRen.Payroll.Enums.PayFrequency.PayFrequency2Weekly));
            Assert.Equal(4, clsPayPensionFund.GetPensionWeeksFromPayFrequency(GalneRen.Payroll.Enums.PayFrequency.PayFrequency4Weekly));
        }

        [Fact]
        public void BLLMessage_ConvertsToSharedAndBack()
        {
            clsBLLMessage objBLLMessage = new clsBLLMessage();
            List<clsMessage> lsShared = null;
            List<clsBLLMessage> lsBLL = new List<clsBLLMessage>
            {
                new clsBLLMessage("Invoice", "Company 7", "Invoice number already exists.", clsEnum.enmMessageType.Critical),
                new clsBLLMessage("Export done.", clsEnum.enmMessageType.Success)
            };

            Assert.True(objBLLMessage.ConvertBLLMessageToSharedMessage(ref lsShared, lsBLL));
            Assert.Equal(2, lsShared.Count);
            Assert.Equal("Invoice", lsShared[0].MessageTitle);
            Assert.Equal("Company 7", lsShared[0].MessageLocation);
            Assert.Equal("Invoice number already exists.", lsShared[0].MessageDescription);
            Assert.Equal(SharedType.Critical, lsShared[0].MessageType);
            Assert.Equal(SharedType.Information, lsShared[1].MessageType);

            List<clsMessage> lsFromShared = new List<clsMessage>
            {
                new clsMessage("Validation Warning", "Staff Number", "No staff number.", SharedType.Warning),
                new clsMessage("Could not connect.", SharedType.Failure),
                new clsMessage("A company must be provided.", SharedType.Validation)
            };
            List<clsBLLMessage> lsBack = new List<clsBLLMessage> { lsBLL[0] };
            Assert.True(objBLLMessage.ConvertSharedMessageToBLLMessage(lsFromShared, ref lsBack));
            Assert.Equal(4, lsBack.Count);
            Assert.Equal("Staff Number", lsBack[1].MessageLocation);
            Assert.Equal(clsEnum.enmMessageType.Warning, lsBack[1].MessageType);
            Assert.Equal(clsEnum.enmMessageType.Error, lsBack[2].MessageType);
            Assert.Equal(clsEnum.enmMessageType.Critical, lsBack[3].MessageType);
        }

        [Fact]
        public void SPP_LowerEarningsLimitForQualifyingWeek_ComesFromPAYEX()
        {
            // The rates-only NIC call that the layer makes for statutory pay: the weekly lower
            // earnings limit of the tax year the qualifying week falls in (2017-18: 113.00,
            // 2016-17: 112.00).
            clsEmployeeSPP objSPP = new clsEmployeeSPP();
            double dblLEL = 0;
            Assert.True(objSPP.ReturnLELFromQualifyingWeek(new DateTime(2017, 9, 10), ref dblLEL));
            Assert.Equal(113d, dblLEL);
            Assert.True(objSPP.ReturnLELFromQualifyingWeek(new DateTime(2016, 9, 10), ref dblLEL));
            Assert.Equal(112d, dblLEL);
        }

        [Fact]
        public void WebServiceHelper_Utf8Answer_ReadBackAsSent()
        {
            string strSent = "{\"strEmployerName\":\"Caf\u00e9 \u00a310 Ltd\"}";
            System.Net.HttpListener objListener = new System.Net.HttpListener();
            objListener.Prefixes.Add("http://localhost:55071/");
            objListener.Start();
            System.Threading.Tasks.Task objServer = System.Threading.Tasks.Task.Run(() =>
            {
                System.Net.HttpListenerContext objContext = objListener.GetContext();
                byte[] bytBody = System.Text.Encoding.UTF8.GetBytes(strSent);
                objContext.Response.ContentType = "application/json; charset=utf-8";
                objContext.Response.ContentLength64 = bytBody.Length;
                objContext.Response.OutputStream.Write(bytBody, 0, bytBody.Length);
                objContext.Response.Close();
            });
            string strReceived = "";
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();

            Assert.True(new clsWebServiceHelper().SubmitWebServiceRequest("http://localhost:55071/", "GET", "", GalneRen.WebService.Enums.RequestContentType.ApplicationXML, GalneRen.WebService.Enums.ResponseAcceptType.TextJSON, null, ref strReceived, ref lsBLLMessage));
            objServer.Wait();
            objListener.Close();
            Assert.Equal(strSent, strReceived);
        }

        [Fact]
        public void SPP_QualifyingWeek_SundayExpectedDateBeginsTheExpectedWeek()
        {
            // The expected week begins on Sunday 18 Mar 2018 itself; the qualifying week is the
            // 15th week before it, Sunday 3 Dec to Saturday 9 Dec 2017.
            DateTime dtmQualifyingWeek = DateTime.MinValue;
            Assert.True(new clsEmployeeSPP().ReturnQualifyingWeek(new DateTime(2018, 3, 18), ref dtmQualifyingWeek));
            Assert.Equal(new DateTime(2017, 12, 9), dtmQualifyingWeek);
        }

        [Fact]
        public void PRP_UnalignedHalfYearlyPeriod12_StartsInTheFirstCalendarYear()
        {
            // Six tax months ending on 5 Apr 2018 run from 6 Oct 2017.
            DateTime dtmStart = DateTime.MinValue, dtmEnd = DateTime.MinValue;
            Assert.True(new BRASAVEL.Functions.clsPension().ReturnPayReferencePeriod(0, GalneRen.Payroll.Enums.PayFrequency.PayFrequencyHalfYearly, 12, false, ref dtmStart, ref dtmEnd));
            Assert.Equal(new DateTime(2017, 10, 6), dtmStart);
            Assert.Equal(new DateTime(2018, 4, 5), dtmEnd);
        }

        [Fact]
        public void Postponement_MonthEndPeriods_WalkBackToTheMonthHoldingTheDate()
        {
            // Monthly periods ending on month ends: the period holding the date ends on that
            // month's last day.
            clsEmployee objEmployee = new clsEmployee();
            Assert.Equal(new DateTime(2017, 1, 31), objEmployee.GetPostponementEndDateInPreviousTaxYearByPayFrequency(
                new DateTime(2017, 1, 15), new DateTime(2017, 5, 31), GalneRen.Payroll.Enums.PayFrequency.PayFrequencyMonthly));
            Assert.Equal(new DateTime(2016, 9, 30), objEmployee.GetPostponementEndDateInPreviousTaxYearByPayFrequency(
                new DateTime(2016, 9, 30), new DateTime(2017, 4, 30), GalneRen.Payroll.Enums.PayFrequency.PayFrequencyMonthly));
        }

        [Fact]
        public void Export_RowsGiven_WritesCSVAndWorkbook()
        {
            DataTable dtRecords = new DataTable();
            dtRecords.Columns.Add("lngPKPay", typeof(int));
            dtRecords.Columns.Add("strSurname", typeof(string));
            dtRecords.Columns.Add("dblNetPay", typeof(double));
            dtRecords.Columns.Add("blnLeaver", typeof(bool));
            dtRecords.Rows.Add(1, "Smith", 1893.6, false);
            dtRecords.Rows.Add(2, "Jones, Jr", 410.25, true);

            string strFolder = NewFolder();
            string strCSV = Path.Combine(strFolder, "pay.csv");
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();
            Assert.True(new clsExport().ExportToCSV(dtRecords, strCSV, ref lsBLLMessage));
            Assert.Equal(new[] { "Surname,NetPay,Leaver,", "Smith,1893.6,NO,", "Jones Jr,410.25,YES," },
                         File.ReadAllText(strCSV).Split(new[] { Environment.NewLine }, StringSplitOptions.RemoveEmptyEntries));

            string strXLSX = Path.Combine(strFolder, "pay.xlsx");
            Assert.True(clsExport.ConvertCSVToXLSX(strCSV, ref strXLSX, ""));
            using (ExcelPackage objPackage = new ExcelPackage(new FileInfo(strXLSX)))
            {
                ExcelWorksheet objSheet = objPackage.Workbook.Worksheets[1];
                Assert.Equal("Surname", objSheet.Cells[1, 1].Text);
                Assert.Equal("Jones Jr", objSheet.Cells[3, 1].Text);
            }
        }

        [Fact]
        public void PortalTransfer_NewLocalRow_TakesThePortalValues()
        {
            // A new local row has every column null: the portal's values must reach it, and only a
            // column null on the portal row gets the default.
            var drPortalAddDed = new DORVAVO.Datasets.Extended.dstxPortalAdditionDeduction.vwPortalAdditionDeductionDataTable().NewvwPortalAdditionDeductionRow();
            drPortalAddDed.strDescription = "Car allowance";
            drPortalAddDed.blnAddition = true;
            drPortalAddDed.decMultiplier = 1.5m;
            drPortalAddDed.lngWPKAdditionDeduction = 4021;
            var drAddDed = new DORVAVO.Datasets.Standard.dstAdditionDeduction.tblAdditionDeductionDataTable().NewtblAdditionDeductionRow();
            Assert.True(new clsPortalAdditionDeduction().TransferPortalAdditionDeductionToAdditionDeduction(ref drPortalAddDed, ref drAddDed));
            Assert.Equal("Car allowance", drAddDed.strDescription);
            Assert.True(drAddDed.blnAddition);
            Assert.Equal(1.5d, drAddDed.dblMultiplier);
            Assert.Equal(4021L, drAddDed.lngWPKAdditionDeduction);
            Assert.Equal("", drAddDed.strShortDesc);

            var drPortalBeneficiary = new DORVAVO.Datasets.Extended.dstxPortalBeneficiary.vwPortalBeneficiaryDataTable().NewvwPortalBeneficiaryRow();
            drPortalBeneficiary.strBeneficiary = "NEST";
            drPortalBeneficiary.blnPensions = true;
            drPortalBeneficiary.lngWPKBeneficiary = 77;
            var drBeneficiary = new DORVAVO.Datasets.Standard.dstBeneficiary.tblBeneficiaryDataTable().NewtblBeneficiaryRow();
            Assert.True(new clsPortalBeneficiary().TransferPortalBeneficiaryToBeneficiary(ref drPortalBeneficiary, ref drBeneficiary));
            Assert.Equal("NEST", drBeneficiary.strBeneficiary);
            Assert.True(drBeneficiary.blnPensions);
            Assert.Equal(77L, drBeneficiary.lngWPKBeneficiary);
            Assert.Equal("", drBeneficiary.strEmail);
        }

        [Fact]
        public void Validate_RegularChargeName_RefusedWithItsMessage()
        {
            DORVAVO.Datasets.Standard.dstLURegularCharge.tblLURegularChargeDataTable dtCharge = new DORVAVO.Datasets.Standard.dstLURegularCharge.tblLURegularChargeDataTable();
            DORVAVO.Datasets.Standard.dstLURegularCharge.tblLURegularChargeRow drCharge = dtCharge.NewtblLURegularChargeRow();
            clsLURegularChargeValidate objValidate = new clsLURegularChargeValidate();
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();

            drCharge.strName = new string('x', 51);
            Assert.False(objValidate.ValidateLURegularCharge(drCharge, ref lsBLLMessage));
            clsBLLMessage objMessage = Assert.Single(lsBLLMessage);
            Assert.Equal("Regular charge name cannot exceed 50 characters.", objMessage.MessageDescription);
            Assert.Equal(clsEnum.enmMessageType.Critical, objMessage.MessageType);

            lsBLLMessage.Clear();
            drCharge.strName = "Payroll Processing";
            Assert.True(objValidate.ValidateLURegularCharge(drCharge, ref lsBLLMessage));
            Assert.Empty(lsBLLMessage);
        }
    }
}
