using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Linq;
using System.Reflection;
using System.Xml;
using System.Xml.Linq;
using System.Xml.Serialization;
using BRASAVEL;
using DORVAVO.Datasets.Extended;
using GalneRen.Pensions.Enums;
using NorteTor.PensionSync;
using Xunit;
using Default = GalneRen.Generic.Constants.clsDefaultColumnValues;

namespace NorteTor.Tests
{
    public class PensionSyncTests
    {
        [Fact]
        public void ScopeRequestIsTheScopePairTheServiceExpects()
        {
            // Serialised as SubmitIntermediaryScopeToPensionSync does.
            clsScopeRequest objSerial = new clsScopeRequest { strEmployerId = "SCHEME-42", strDestinationId = "NOW" };
            StringWriter sw = new StringWriter();
            using (XmlWriter xw = XmlWriter.Create(sw))
            {
                new XmlSerializer(typeof(clsScopeRequest), "").Serialize(xw, objSerial, new XmlSerializerNamespaces());
            }

            XElement xScope = XDocument.Parse(sw.ToString()).Root;
            Assert.Equal("Scope", xScope.Name.LocalName);
            Assert.Equal(new[] { "employerId", "destinationId" }, xScope.Elements().Select(x => x.Name.LocalName));
            Assert.Equal("SCHEME-42", (string)xScope.Element("employerId"));
            Assert.Equal("NOW", (string)xScope.Element("destinationId"));
        }

        static object Call(clsPensionSync vobj, string vstrMethod, params object[] vargs)
        {
            return typeof(clsPensionSync).GetMethod(vstrMethod, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(vobj, vargs);
        }

        static dstxPapdis.vwPapdisRow PapdisRow(dstxPapdis.vwPapdisDataTable vdt, int vintPKEmployee, int vintTaxWM)
        {
            dstxPapdis.vwPapdisRow drw = vdt.NewvwPapdisRow();
            foreach (System.Data.DataColumn col in vdt.Columns)
            {
                if (col.DataType == typeof(DateTime)) drw[col] = Default.dtm_DEFAULT_VALUE;
                else if (col.DataType == typeof(string)) drw[col] = "";
                else if (col.DataType == typeof(bool)) drw[col] = false;
                else drw[col] = 0;
            }
            drw.lngPKEmployee = vintPKEmployee; drw.lngTaxWM = vintTaxWM; drw.strBeneficiaryType = "NOW: Pensions";
            drw.dblMPER = 30; drw.dblErPercent = 3; drw.dblMPEE = 40; drw.dblEePercent = 4; drw.dblEmpAVCValue = 10;
            drw.dtmPRPStartDate = new DateTime(2018, 6, 6); drw.dtmPRPEndDate = new DateTime(2018, 7, 5);
            vdt.Rows.Add(drw);
            return drw;
        }

        [Fact]
        public void PapdisDocumentForAPayPeriodsRowsCarriesContributionsAndExits()
        {
            dstxPapdis.vwPapdisDataTable dt = new dstxPapdis.vwPapdisDataTable();
            dstxPapdis.vwPapdisRow drwPaid = PapdisRow(dt, 1, 3);
            dstxPapdis.vwPapdisRow drwLeaver = PapdisRow(dt, 2, 3);
            drwLeaver.dtmLeaveDate = new DateTime(2018, 6, 20);
            dstxPapdis.vwPapdisRow drwEarlier = PapdisRow(dt, 3, 2);

            clsPensionSync objPensionSync = new clsPensionSync();
            typeof(clsPensionSync).GetField("dtmPRPStart", BindingFlags.NonPublic | BindingFlags.Instance).SetValue(objPensionSync, new DateTime(2018, 6, 6));
            typeof(clsPensionSync).GetField("dtmPRPEnd", BindingFlags.NonPublic | BindingFlags.Instance).SetValue(objPensionSync, new DateTime(2018, 7, 5));

            EmployeeType[] arrEmployees = dt.Select(drw => new EmployeeType
            {
                Identity = new IdentityType { EmployeeId = drw.lngPKEmployee.ToString() },
                Contribution = (ContributionType)Call(objPensionSync, "GetContributionType", drw, PensionSyncDestination.NOW, 3, 1),
                Exit = (ExitType)Call(objPensionSync, "GetExitType", drw, 3, PensionSyncDestination.NOW)
            }).ToArray();
            PAPDISDocumentType objPASS = new PAPDISDocumentType
            {
                DocumentId = "doc-1",
                PensionProvider = new PensionProviderType
                {
                    Employers = new[] { new EmployerType { EmployerId = "SCHEME-42", PayrollPeriod = new PayrollPeriodType { PayPeriodStartDate = new DateTime(2018, 6, 6), PayPeriodEndDate = new DateTime(2018, 7, 5), FrequencyCode = FrequencyCodeType.M1, Employees = arrEmployees } } }
                }
            };

            string strXML = (string)Call(objPensionSync, "BuildPASSFile", objPASS, true);

            XNamespace p = "http://www.papdis.org/schema/PAPDISDocument/v1";
            XElement xRoot = XDocument.Parse(strXML).Root;
            Assert.Equal(p + "PAPDISDocument", xRoot.Name);
            Assert.Equal("true", (string)xRoot.Element(p + "DoNotDeliver"));
            XElement xPeriod = xRoot.Element(p + "PensionProvider").Element(p + "Employers").Element(p + "Employer").Element(p + "PayrollPeriod");
            Assert.Equal("M1", (string)xPeriod.Element(p + "FrequencyCode"));
            XElement[] xEmployees = xPeriod.Element(p + "Employees").Elements(p + "Employee").ToArray();

            Assert.Equal(30m, (decimal)xEmployees[0].Element(p + "Contribution").Element(p + "EmployerContributionsAmount"));
            Assert.Equal(10m, (decimal)xEmployees[0].Element(p + "Contribution").Element(p + "AdditionalVoluntaryContributionsAmount"));
            Assert.Null(xEmployees[0].Element(p + "Exit").Element(p + "ExitDate"));
            // The leaver in this period exits with the leaving reason and date.
            Assert.Equal("2018-06-20", (string)xEmployees[1].Element(p + "Exit").Element(p + "ExitDate"));
            Assert.Equal("1", (string)xEmployees[1].Element(p + "Exit").Element(p + "ExitReasonCode"));
            // A row of an earlier tax period is sent with its contributions zeroed.
            Assert.Equal(0m, (decimal)xEmployees[2].Element(p + "Contribution").Element(p + "EmployeeContributionsAmount"));

            // The same document read back as the worker instruction reply is read.
            PAPDISDocumentType objRead = (PAPDISDocumentType)new XmlSerializer(typeof(PAPDISDocumentType)).Deserialize(new StringReader(strXML));
            Assert.Equal(new DateTime(2018, 6, 20), objRead.PensionProvider.Employers[0].PayrollPeriod.Employees[1].Exit.ExitDate);
        }

        [Fact]
        public void JobStatusRequestThatFailsReturnsFalseWithTheRequestError()
        {
            // Nothing listens on port 9, so the status request fails as on a network error.
            IWebProxy objProxy = WebRequest.DefaultWebProxy;
            WebRequest.DefaultWebProxy = new WebProxy("http://127.0.0.1:9");
            try
            {
                int intPercentageComplete = 0;
                List<clsBLLMessage> lsMessages = new List<clsBLLMessage>();

                Assert.False(new clsPensionSync().GetPensionSyncJobStatus(1, "job-1", ref intPercentageComplete, ref lsMessages));
                Assert.Equal("Job ID: job-1", Assert.Single(lsMessages).MessageLocation);
            }
            finally
            {
                WebRequest.DefaultWebProxy = objProxy;
            }
        }
    }
}
