using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Xml;
using System.Xml.Linq;
using System.Xml.Serialization;
using DORVAVO.Datasets.Extended;
using NorteTor.NEST.NESTEnrolWorkers;
using NorteTor.NEST.NESTEnrolWorkersRequest;
using NorteTor.NEST.NestUpdateContributions;
using NorteTor.NEST.NestUpdateContributionsRequest;
using Xunit;

namespace NorteTor.Tests
{
    public class NestRequestTests
    {
        const string NS = "http://www.ws.nestpensions.org.uk/ns/";

        // Serialises the way SubmitEnrolWorkersXmlToNest / SubmitXML do.
        static XDocument Serialise<T>(T vobjRequest, XmlSerializerNamespaces vxsn)
        {
            StringWriter objWriter = new StringWriter();
            using (XmlWriter objXml = XmlWriter.Create(objWriter))
            {
                new XmlSerializer(typeof(T), "https://ws.nestpensions.org.uk/").Serialize(objXml, vobjRequest, vxsn);
            }
            return XDocument.Parse(objWriter.ToString());
        }

        static MemberType Member(string vstrId, string vstrForename, string vstrSurname, string vstrNINumber)
        {
            return new MemberType
            {
                UniqueRecordIdentifier = vstrId, Title = TitleType.Ms, Forename = vstrForename, Surname = vstrSurname,
                DateOfBirth = new DateTime(1985, 3, 14), Gender = GenderType.F, NINumber = vstrNINumber,
                IsNINumberUnavailable = vstrNINumber == null ? NorteTor.NEST.NESTEnrolWorkersRequest.YorNType.Y : NorteTor.NEST.NESTEnrolWorkersRequest.YorNType.N,
                Address = new NorteTor.NEST.NESTSetupNewEmployerRequest.AddressType { AddressLine1 = "1 High Street", TownOrCity = "Leeds", PostCode = "LS1 1AA", CountryName = "UK" },
                Group = new GroupType { GroupName = "Staff" },
                PaymentSource = new NorteTor.NEST.NESTRetrieveSchedulesResponse.PaymentType { PaymentSourceName = "Monthly DD" },
                EnrolmentType = EnrolmentTypeType.AE, StartDate = new DateTime(2018, 4, 6), StartDateSpecified = true
            };
        }

        [Fact]
        public void EnrolWorkersRequestForTwoMembersUsesNestElementNames()
        {
            EnrolWorkersRequest objRequest = new EnrolWorkersRequest
            {
                Header = new EWHeaderType { Employer = new NorteTor.NEST.NestUpdateContributionsRequest.EmployerType { NESTEmployerReferenceNumber = "EMP123456789" } },
                Detail = new[] { Member("101", "Ann", "Smith", "AB123456C"), Member("102", "Beth", "Jones", null) }
            };
            XmlSerializerNamespaces xsn = new XmlSerializerNamespaces();
            clsNestEnrolWorkers objEnrol = new clsNestEnrolWorkers();
            objEnrol.AddEnrolWorkersNamespaces(ref xsn);

            XDocument xdoc = Serialise(objRequest, xsn);
            XNamespace ewr = NS + "EnrolWorkersRequest", mem = NS + "Member", add = NS + "Address", emp = NS + "Employer", grp = NS + "Group", pms = NS + "PaymentSource";

            Assert.Equal(ewr + "EnrolWorkersRequest", xdoc.Root.Name);
            Assert.Equal("EMP123456789", (string)xdoc.Root.Element(ewr + "Header").Element(ewr + "Employer").Element(emp + "NESTEmployerReferenceNumber"));
            List<XElement> lsDetail = xdoc.Root.Elements(ewr + "Detail").ToList();
            Assert.Equal(2, lsDetail.Count);
            Assert.Equal("Ann", (string)lsDetail[0].Element(mem + "Forename"));
            Assert.Equal("1985-03-14", (string)lsDetail[0].Element(mem + "DateOfBirth"));
            Assert.Equal("AB123456C", (string)lsDetail[0].Element(mem + "NINumber"));
            Assert.Equal("LS1 1AA", (string)lsDetail[0].Element(mem + "Address").Element(add + "PostCode"));
            Assert.Equal("Staff", (string)lsDetail[0].Element(mem + "Group").Element(grp + "GroupName"));
            Assert.Equal("Monthly DD", (string)lsDetail[0].Element(mem + "PaymentSource").Element(pms + "PaymentSourceName"));
            Assert.Equal("2018-04-06", (string)lsDetail[0].Element(mem + "StartDate"));
            Assert.Null(lsDetail[1].Element(mem + "NINumber"));
            Assert.Equal("Y", (string)lsDetail[1].Element(mem + "IsNINumberUnavailable"));

            // The employees linked to the transaction are read back from the record identifiers.
            List<int> lsEmployees = new List<int>();
            objEnrol.ReturnListOfEnrolWorkersEmployees(objRequest, ref lsEmployees);
            Assert.Equal(new[] { 101, 102 }, lsEmployees);
        }

        static dstxSelectNESTContributions.spxSelectNESTContributionsRow ContributionRow(dstxSelectNESTContributions.spxSelectNESTContributionsDataTable vdt, int vintPKPay, string vstrNINumber)
        {
            dstxSelectNESTContributions.spxSelectNESTContributionsRow drw = vdt.NewspxSelectNESTContributionsRow();
            drw.lngPKPay = vintPKPay; drw.strSurname = "Smith"; drw.strNINumber = vstrNINumber; drw.strIRPRNumber = "P" + vintPKPay;
            drw.dblMPER = 30; drw.dblMPEE = 40; drw.dblEmpAVCValue = 10; drw.dblEePensionablePay = 1500;
            drw.dblSMP = 0; drw.dblOSPP = 0; drw.dblSharedPL = 0; drw.dblSAP = 0; drw.blnOptedOut = false; drw.strOptoutRef = "";
            drw.dtmLeaveDate = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            drw.dtmPensionEndDate = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            drw.lngFKLUPayrollStatus = 1;
            return drw;
        }

        static MemberContributionType Detail(clsNestUpdateContributions vobj, dstxSelectNESTContributions.spxSelectNESTContributionsRow vdrw)
        {
            object[] args = { new MemberContributionType(), vdrw };
            typeof(clsNestUpdateContributions).GetMethod("CreateXMLDetail", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(vobj, args);
            return (MemberContributionType)args[0];
        }

        [Fact]
        public void UpdateContributionsRequestForTwoMembersUsesNestElementNames()
        {
            dstxSelectNESTContributions.spxSelectNESTContributionsDataTable dt = new dstxSelectNESTContributions.spxSelectNESTContributionsDataTable();
            dstxSelectNESTContributions.spxSelectNESTContributionsRow drwOnLeave = ContributionRow(dt, 501, "AB123456C");
            drwOnLeave.dblSMP = 600;
            dstxSelectNESTContributions.spxSelectNESTContributionsRow drwOptedOut = ContributionRow(dt, 502, "");
            drwOptedOut.blnOptedOut = true; drwOptedOut.strOptoutRef = "OPT-77"; drwOptedOut.dblMPEE = 0;

            clsNestUpdateContributions objUpdate = new clsNestUpdateContributions();
            UpdateContributionsRequest objRequest = new UpdateContributionsRequest
            {
                Header = new UCHeaderType
                {
                    Employer = new EmployerType { NESTEmployerReferenceNumber = "EMP123456789" },
                    PaymentSource = new NorteTor.NEST.NESTRetrieveSchedulesResponse.PaymentType { PaymentSourceName = "Monthly DD" },
                    Frequency = new NorteTor.NEST.NESTRetrieveSchedulesResponse.FrequencyValue { PaymentFrequency = NorteTor.NEST.NESTRetrieveSchedulesResponse.FrequencyType.TaxMonthly },
                    ScheduleAndBulkUpdateDetails = new ScheduleHeaderBulkUpdateType { EarningsPeriodStartDate = new DateTime(2018, 4, 6), EarningsPeriodStartDateSpecified = true, EarningsPeriodEndDate = new DateTime(2018, 5, 5) }
                },
                Detail = new[] { Detail(objUpdate, drwOnLeave), Detail(objUpdate, drwOptedOut) }
            };
            XmlSerializerNamespaces xsn = new XmlSerializerNamespaces();
            objUpdate.AddUpdateContributionsNamespaces(ref xsn);

            XDocument xdoc = Serialise(objRequest, xsn);
            XNamespace ucr = NS + "UpdateContributionsRequest", mem = NS + "Member", sch = NS + "Schedule", grp = NS + "Group";

            XElement xHeader = xdoc.Root.Element(ucr + "Header");
            Assert.Equal("Tax Monthly", (string)xHeader.Element(ucr + "Frequency").Element(grp + "PaymentFrequency"));
            Assert.Equal("2018-05-05", (string)xHeader.Element(ucr + "ScheduleAndBulkUpdateDetails").Element(sch + "EarningsPeriodEndDate"));
            Assert.Null(xHeader.Element(ucr + "ScheduleAndBulkUpdateDetails").Element(sch + "DueDate"));

            List<XElement> lsDetail = xdoc.Root.Elements(ucr + "Detail").ToList();
            // Family leave: NI number sent, member contribution includes the AVC, reason 3.
            Assert.Equal("AB123456C", (string)lsDetail[0].Element(ucr + "Member").Element(mem + "NINumber"));
            Assert.Equal(50m, (decimal)lsDetail[0].Element(ucr + "Schedule").Element(sch + "MemberContribution"));
            Assert.Equal("3", (string)lsDetail[0].Element(ucr + "ContributionReasonsRelatedFields").Element(sch + "Reason"));
            // Opt-out with no NI number: alternative id, no member contribution, reason 9 with its reference.
            XElement xOptedOut = lsDetail[1];
            Assert.Null(xOptedOut.Element(ucr + "Member").Element(mem + "NINumber"));
            Assert.Equal("P502", (string)xOptedOut.Element(ucr + "Member").Element(mem + "AlternativeUniqueId"));
            Assert.Null(xOptedOut.Element(ucr + "Schedule").Element(sch + "MemberContribution"));
            XElement xReasons = xOptedOut.Element(ucr + "ContributionReasonsRelatedFields");
            Assert.Equal("9", (string)xReasons.Element(sch + "Reason"));
            Assert.Equal("OPT-77", (string)xReasons.Element(sch + "OptOutDetails").Element(mem + "OptOutReferenceNumber"));

            List<int> lsPays = new List<int>();
            objUpdate.ReturnListOfUpdateContributionsEmployees(objRequest, ref lsPays);
            Assert.Equal(new[] { 501, 502 }, lsPays);
        }
    }
}
