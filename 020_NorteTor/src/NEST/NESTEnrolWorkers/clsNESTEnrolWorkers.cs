/*
 * Builds NEST enrol-workers requests from payroll data, either for every eligible worker of a
 * company or for one employee, and submits them. SubmitEnrolWorkers goes through CreateXML, while
 * SubmitEnrolWorker builds its single member inline. Both work out the pay reference period window
 * from the pay frequency and period, load enrolment rows for that window, and fill and check each
 * member with CreateMember then ValidateMember. Each path then passes the request to
 * SubmitEnrolWorkersXmlToNest. That method records a NEST transaction and links the employees to
 * it. When the expected completion time is close, it waits, polls the status and hands the
 * response to ProcessEnrolWorkerResponse, which either stamps employees as sent or records
 * per-employee errors. PollEnrolWorkers resumes that polling later from a stored acknowledgement
 * ID, and every step appends user messages to the shared ref list.
 */
using System;
using System.IO;
using System.Xml;
using System.Data;
using System.Linq;
using System.Collections.Generic;
using System.Xml.Serialization;
using System.Net;
using System.Text;

using DORVAVO;
using BRASAVEL;
using GalneRen.Generic;
using GalneRen.Generic.Constants;
using GalneRen.Payroll;
using GalneRen.Pensions;
using GalneRen.Pensions.Enums;
using GalneRen.Payroll.Constants;
using DORVAVO.Datasets;
using GalneRen.Payroll.Enums;
using DORVAVO.Datasets.Standard;
using GalneRen.AutoEnrolment.Enums;
using NorteTor.NEST.NESTEnrolWorkersRequest;
using NorteTor.NEST.NESTEnrolWorkersResponse;
using DORVAVO.Datasets.Extended;
using clsEnum = BRASAVEL.clsEnum;
using PayFrequency = GalneRen.Payroll.Enums.PayFrequency;
using AddressType = NorteTor.NEST.NESTSetupNewEmployerRequest.AddressType;
using EmployerType = NorteTor.NEST.NestUpdateContributionsRequest.EmployerType;
using PaymentType = NorteTor.NEST.NESTRetrieveSchedulesResponse.PaymentType;
using ErrorInfoType = NorteTor.NEST.NESTRetrieveSchedulesResponse.ErrorInfoType;
using Gender = GalneRen.Payroll.Enums.Gender;
using MaritalStatus = GalneRen.Payroll.Enums.MaritalStatus;
using clsDefaultColumnValues = GalneRen.Generic.Constants.clsDefaultColumnValues;

namespace NorteTor.NEST.NESTEnrolWorkers
{
	public class clsNestEnrolWorkers
	{
	  #region Construct

        /// <summary>
        /// Set at the start of each SubmitEnrolWorkersXmlToNest call from the company's stored
        /// name. It is read only by the generic web-error branch of that method, which passes it to
        /// HandleStatusCodeError, so its value belongs to the most recent submission made through
        /// this instance.
        /// </summary>
        private string strCompanyName = "";

	    public clsNestEnrolWorkers()
		{
		}

		#endregion

		#region "Enrol Workers"

        /// <summary>
        /// for enrol workers
        /// </summary>
        /// <param name="rlsBLLError">The messages returned.</param>
        /// <returns>if it was successfull</returns>
        public bool SubmitEnrolWorkers(int vlngPayPeriod, int vlngPKCompany, int vlngFKLUPayFrequency, string vstrAuthEncString, bool vblnSupressResponseTime, ref List<clsBLLMessage> rlsBLLError)
        {
            // Company-wide entry point: all building, validation and sending happens in CreateXML,
            // and this method only returns its result or lets its exceptions propagate.
            bool blnReturn = false;
            try
            {
                EnrolWorkersRequest objEnrolWorkersRequest = new EnrolWorkersRequest();
                XmlDocument xmlEnrolWorkers = new XmlDocument();

                // The XmlDocument is passed by reference, but CreateXML builds the request object
                // and serializes it later inside SubmitEnrolWorkersXmlToNest, so the request
                // object is what carries the data forward.
                blnReturn = CreateXML(objEnrolWorkersRequest, ref xmlEnrolWorkers, vlngPayPeriod, vlngPKCompany, vlngFKLUPayFrequency, vstrAuthEncString, vblnSupressResponseTime, ref rlsBLLError);
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Single-employee path that mirrors CreateXML step by step but works from one employee's
        /// enrolment row. Like CreateXML, it nests its steps so that each failed lookup ends in
        /// false.
        /// </summary>
        public bool SubmitEnrolWorker(int vlngPayPeriod, int vlngPKCompany, int vlngPKEmployee, int vlngFKLUPayFrequency, string vstrAuthEncString, bool vblnSupressResponseTime, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnReturn = false;
            List<MemberType> lsMember = new List<MemberType>();

            // The pension fund object supplies both the pay reference period calculation and the
            // per-employee enrolment view query.
            clsPensionFund clsPensionFund = new clsPensionFund();
            dstxNESTEnrolWorkers.vwNESTEnrolWorkersDataTable dtNESTEnrolWorkersSetup = new dstxNESTEnrolWorkers.vwNESTEnrolWorkersDataTable();

            try
            {
                EnrolWorkersRequest objEnrolWorkersRequest = new EnrolWorkersRequest();
                XmlDocument xmlEnrolWorkers = new XmlDocument();

                clsCompany objCompany = new clsCompany();
                dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
                // When the company row cannot be loaded, nothing else runs and the method returns
                // false without adding any message.
                if (objCompany.GetCompanyRow(vlngPKCompany, ref dtCompany))
                {
                    dstCompany.tblCompanyRow drCompany = (dstCompany.tblCompanyRow)dtCompany.Rows[0];

                    // Pay frequency string
                    string strPayFrequency = "";


                    clsLUPayFrequency clsLookupPayFrequency = new clsLUPayFrequency();
                    // The frequency description, not its key, is what GetPayslipDateFromPayPeriod
                    // needs. The same lookup object later converts the key to the PayFrequency
                    // enum for the submission.
                    clsLookupPayFrequency.GetDescriptionFromPK(ref strPayFrequency, vlngFKLUPayFrequency);

                    // Pay Frequency and Period number

                    int intPayPeriod = 0;

                    //Company PRP settings
                    bool blnCompanyPRPIsAlignedToTax = false;
                    PayPeriodPRPType enmPRPType = new PayPeriodPRPType();
                    clsNestHelper.clsNestHelper nestHelper = new clsNestHelper.clsNestHelper();
                    // Reads whether the company's pay reference period follows tax periods and
                    // which PRP type it uses. Both values feed the period window calculation
                    // below.
                    nestHelper.GetCompanyPRPSettings(drCompany.lngPKCompany, ref blnCompanyPRPIsAlignedToTax, ref enmPRPType);

                    // The helper below expects the opposite sense, "aligned to company period", so
                    // the tax-aligned flag is inverted before use.
                    bool blnPRPAlignedToCompanyPeriod = !(blnCompanyPRPIsAlignedToTax);


                    clsCompany clsCompany = new clsCompany();
                    // Fills intPayPeriod from the alignment flag. That value then goes into
                    // GetPayReferencePeriod as its PRP definition argument.
                    clsCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(ref intPayPeriod, blnPRPAlignedToCompanyPeriod);

                    DateTime dtmPayslipDate = new DateTime();

                    clsPay clsPay = new clsPay();
                    // The payslip date for the chosen frequency and period anchors the reference
                    // period calculation.
                    clsPay.GetPayslipDateFromPayPeriod(strPayFrequency, vlngPayPeriod, drCompany.lngPKCompany, ref dtmPayslipDate);


                    DateTime dtmPRPWeekCommencingDate = new DateTime();
                    DateTime dtmPRPWeekCommencingDatePlus6Days = new DateTime();
                    // Produces the start of the pay reference period and the date six days after
                    // it. That pair bounds the query for enrolment candidates.
                    clsPensionFund.GetPayReferencePeriod(dtmPayslipDate, ref dtmPRPWeekCommencingDate, ref dtmPRPWeekCommencingDatePlus6Days, vlngFKLUPayFrequency, vlngPayPeriod, -1, intPayPeriod, enmPRPType, drCompany.lngPKCompany);
                    
                    // When the employee has no enrolment row inside the window, the method falls
                    // through and returns false with no message.
                    if (clsPensionFund.GetNESTEnrolWorkerByEmployee(vlngPKEmployee, vlngFKLUPayFrequency, dtmPRPWeekCommencingDate, dtmPRPWeekCommencingDatePlus6Days, ref dtNESTEnrolWorkersSetup))
                    {
                        // Only the first row returned for the employee is turned into a member.
                        dstxNESTEnrolWorkers.vwNESTEnrolWorkersRow dr = (dstxNESTEnrolWorkers.vwNESTEnrolWorkersRow)dtNESTEnrolWorkersSetup.Rows[0];

                        MemberType objMember = new MemberType();
                        // CreateMember's return value is not checked here. A missing group or
                        // payment source shows up instead as a failure in ValidateMember just
                        // below.
                        CreateMember(ref objMember, vlngPKCompany, dr);
                        if (ValidateMember(objMember, drCompany.lngPKCompany, ref rlsBLLError))
                        {
                            // The list holds at most this one member, so the request detail has
                            // exactly one entry whenever it is sent.
                            lsMember.Add(objMember);

                            objEnrolWorkersRequest.Detail = lsMember.ToArray();

                            string lstrNestEmployerReferenceNumber = "";
                            // Unlike CreateXML, this path does not gate on the lookup's result.
                            // Whatever reference the helper leaves in the string is placed in the
                            // header.
                            nestHelper.GetNESTEmployerReferenceNumber(ref lstrNestEmployerReferenceNumber, drCompany.lngPKCompany, ref rlsBLLError);
                            objEnrolWorkersRequest.Header = new EWHeaderType { Employer = new EmployerType { NESTEmployerReferenceNumber = lstrNestEmployerReferenceNumber } };

                            PayFrequency enmPayFrequency = new PayFrequency();
                            // The enum form of the pay frequency is passed on to the submission,
                            // where only the FAILED and locked-account transaction records use it.
                            clsLookupPayFrequency.GetEnumFromPK(ref enmPayFrequency, vlngFKLUPayFrequency);

                            // blnReturn starts false and is set true only when the submission
                            // succeeds.
                            if (!SubmitEnrolWorkersXmlToNest(objEnrolWorkersRequest, drCompany.lngPKCompany, vstrAuthEncString, vlngPayPeriod, enmPayFrequency, vblnSupressResponseTime, ref rlsBLLError))
                            {
                                blnReturn = false;
                            }
                            else
                            {
                                blnReturn = true;
                            }
                        }
                        else
                        {
                            // A member that fails validation is not sent. The reasons are already
                            // in rlsBLLError from ValidateMember.
                            blnReturn = false;
                        }
                    }
                }

            }

            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;

        }

        /// <summary>
        /// Copies one enrolment view row onto the request member, pulling in the AE group, the
        /// payment source, the enrolment type and the company staging date through separate
        /// lookups. It fills fields in place on the passed object.
        /// </summary>
        public bool CreateMember(ref MemberType robjMember, int vlngPKCompany, dstxNESTEnrolWorkers.vwNESTEnrolWorkersRow vdrNESTEnrolWorker)
        {
            bool blnReturn = true;
            // Mr is the default title if the helper leaves the value unchanged.
            TitleType titleType = TitleType.Mr;

            clsString clsString = new clsString();
            AddressType addressType = new AddressType();
            GroupType groupType = new GroupType();
            PaymentType paymentType = new PaymentType();

            clsPay clsPay = new clsPay();
            clsNestHelper.clsNestHelper nestHelper = new clsNestHelper.clsNestHelper();

            try
            {
                // The NEST title is derived from the stored title text together with gender and
                // marital status, both cast straight to the payroll enums.
                nestHelper.GetPensionTitleFromTalmevikTitle(vdrNESTEnrolWorker.strTitle, (Gender)vdrNESTEnrolWorker.lngGender, (MaritalStatus)vdrNESTEnrolWorker.lngMaritalStatus, ref titleType);

                // The employee primary key travels as text in UniqueRecordIdentifier.
                // ReturnListOfEnrolWorkersEmployees and UpdateNestTransactionEnrolWorkersError
                // parse it back with Convert.ToInt32, so it must stay a plain integer string.
                robjMember.UniqueRecordIdentifier = vdrNESTEnrolWorker.lngPKEmployee.ToString();

                robjMember.Title = titleType;

                string strForename = "";
                string strMiddlenames = "";
                // Splits the stored forenames into the first forename and the remaining middle
                // names.
                clsString.GetForenameSplit(vdrNESTEnrolWorker.strForenames, ref strForename, ref strMiddlenames);


                robjMember.Forename = strForename;
                robjMember.Middlename = strMiddlenames;

                robjMember.Surname = vdrNESTEnrolWorker.strSurname;
                robjMember.DateOfBirth = vdrNESTEnrolWorker.dtmDOB;
                // An empty NI number sets the unavailable flag to Y and leaves NINumber unset. Any
                // other value sets the flag to N and sends the number.
                if (vdrNESTEnrolWorker.strNINumber == "")
                {
                    robjMember.IsNINumberUnavailable = NorteTor.NEST.NESTEnrolWorkersRequest.YorNType.Y;
                }
                else
                {
                    robjMember.IsNINumberUnavailable = NorteTor.NEST.NESTEnrolWorkersRequest.YorNType.N;
                    robjMember.NINumber = vdrNESTEnrolWorker.strNINumber;
                }

                robjMember.AlternativeUniqueId = vdrNESTEnrolWorker.strIRPRNumber;
                
                addressType.AddressLine1 = vdrNESTEnrolWorker.strAddress1;
                addressType.AddressLine2 = vdrNESTEnrolWorker.strAddress2;
                // TownOrCity is never sent empty: it takes Address3 when that has text, otherwise
                // the single character ".".
                if (vdrNESTEnrolWorker.strAddress3 != "")
                {
                    addressType.TownOrCity = vdrNESTEnrolWorker.strAddress3;
                }
                else
                {
                    addressType.TownOrCity = ".";
                }

                addressType.PostCode = vdrNESTEnrolWorker.strPostcode;
                addressType.CountryName = vdrNESTEnrolWorker.strForeignCountry;
                // A worker without a foreign country is sent with the country name "UK".
                if (addressType.CountryName == "")
                {
                    addressType.CountryName = "UK";
                }
                robjMember.Address = addressType;

                // The work email is only set when the stored address has at least one character.
                // Otherwise the member's field keeps whatever value it already had.
                if (vdrNESTEnrolWorker.strEmailAddress.Length > 0)
                {
                    robjMember.WorkEmailAddress = vdrNESTEnrolWorker.strEmailAddress;
                }

                // Only a stored gender of 0 maps to M. Every other value, for example 1 or 2, maps
                // to F.
                if (vdrNESTEnrolWorker.lngGender == 0)
                {
                    robjMember.Gender = NorteTor.NEST.NESTEnrolWorkersRequest.GenderType.M;
                }
                else
                {
                    robjMember.Gender = NorteTor.NEST.NESTEnrolWorkersRequest.GenderType.F;
                }

                // The postponement-letter flag becomes the Y/N answer on whether information about
                // the worker's enrolment was received.
                if (vdrNESTEnrolWorker.blnPostponementLetterReceived)
                {
                    robjMember.InformationAboutWorkerEnrolmentReceived = NorteTor.NEST.NESTEnrolWorkersRequest.YorNType.Y;
                }
                else
                {
                    robjMember.InformationAboutWorkerEnrolmentReceived = NorteTor.NEST.NESTEnrolWorkersRequest.YorNType.N;
                }


                clsAEGroup clsAEGroup = new clsAEGroup();
                dstAEGroup.tblAEGroupDataTable dtAEGroup = new dstAEGroup.tblAEGroupDataTable();
                // Only the first AE group row for the employee is used, and only its name is sent.
                if (clsAEGroup.GetAEGroupByEmployee(vdrNESTEnrolWorker.lngPKEmployee, ref dtAEGroup))
                {
                    dstAEGroup.tblAEGroupRow drAEGroup = (dstAEGroup.tblAEGroupRow)dtAEGroup.Rows[0];


                    groupType.GroupName = drAEGroup.strAEGroup;

                    robjMember.Group = groupType;
                }
                else
                {
                    // When no group is found, Group stays unset, and ValidateMember then
                    // reports it.
                    blnReturn = false;
                }

                clsPaymentSource clsPaymentSource = new clsPaymentSource();
                dstPaymentSource.tblPaymentSourceDataTable dtPaymentSource = new dstPaymentSource.tblPaymentSourceDataTable();
                // When no payment source row exists, PaymentSource stays null, and ValidateMember
                // reports the employee as missing a payment source.
                if (clsPaymentSource.GetPaymentSourceByEmployee(vdrNESTEnrolWorker.lngPKEmployee, ref dtPaymentSource))
                {
                    dstPaymentSource.tblPaymentSourceRow drPaymentSource = (dstPaymentSource.tblPaymentSourceRow)dtPaymentSource.Rows[0];

                    paymentType.PaymentSourceName = drPaymentSource.strPaymentSource;

                    robjMember.PaymentSource = paymentType;
                }
                else
                {
                    blnReturn = false;
                }
                // AE is only the starting value. If the conversion helper fails, EnrolmentType is
                // left unassigned on the member.
                EnrolmentTypeType enmEnrolmentType = NorteTor.NEST.NESTEnrolWorkersRequest.EnrolmentTypeType.AE;

                if (nestHelper.ConvertTALMEVIKAutoEnrolTypeToNest(vdrNESTEnrolWorker.lngAutoEnrolType, ref enmEnrolmentType))
                {

                    robjMember.EnrolmentType = enmEnrolmentType;
                }
                else
                {
                    blnReturn = false;
                }

                DateTime dtmStagingDate = new DateTime();

                clsCompany cls = new clsCompany();
                // The company staging date is compared below with the worker's type date.
                cls.GetStagingDate(vlngPKCompany, ref dtmStagingDate);

                // Once Staging Date has been reached - Start date will be the Staging Date.
                if (dtmStagingDate > vdrNESTEnrolWorker.dtmTypeDate)
                {
                    // The start date sent is the later of the staging date and the type date. For
                    // example, a type date before staging becomes the staging date, and a type
                    // date after staging is kept.
                    robjMember.StartDate = dtmStagingDate;                
                }
                else
                {
                    robjMember.StartDate = vdrNESTEnrolWorker.dtmTypeDate;                
                }

                // Setting StartDateSpecified makes XmlSerializer emit StartDate. Without it, the
                // date would be left out of the request.
                robjMember.StartDateSpecified = true;
                // A worker counts as an overseas national awaiting an NI number only when both the
                // NI number is empty and a foreign country is recorded.
                if (vdrNESTEnrolWorker.strNINumber == "" && vdrNESTEnrolWorker.strForeignCountry != "")
                {
                    robjMember.IsMemberAnOverseasNationalAwaitinganNINumber = NorteTor.NEST.NESTEnrolWorkersRequest.YorNType.Y;
                }
                else
                {
                    robjMember.IsMemberAnOverseasNationalAwaitinganNINumber = NorteTor.NEST.NESTEnrolWorkersRequest.YorNType.N;
                }

            }
            catch (Exception ex)
            {
                throw ex;
            }

            // The method returns true whenever no exception escapes. Failed group, payment source
            // or enrolment-type lookups are caught by ValidateMember, not by this result.
            return true;
        }

        /// <summary>
        /// Builds and sends the company-wide request. The header comes from the NEST employer
        /// reference, and every enrolment row in the pay reference period window becomes a member.
        /// The batch is submitted only if every step and every member succeeded.
        /// </summary>
        private bool CreateXML(EnrolWorkersRequest objEnrolWorkersRequest, ref XmlDocument xmlEnrolWorkers, int vlngPayPeriod, int vlngPKCompany, int vlngFKLUPayFrequency, string vstrAuthEncString, bool vblnSupressResponseTime, ref List<clsBLLMessage> rlsBLLError)
        {

            string lstrNestEmployerReferenceNumber = "";


            clsAutoEnrolHistory clsAutoEnrolHistory = new clsAutoEnrolHistory();

            EWHeaderType objEnrolWorkersHeader = new EWHeaderType();


            EmployerType objEmployer = new EmployerType();

            List<MemberType> lsMember = new System.Collections.Generic.List<MemberType>();
            clsNestHelper.clsNestHelper nestHelper = new clsNestHelper.clsNestHelper();
            clsDynamicSQL clsDynamicSQL = new clsDynamicSQL();
            DataTable lobjData = new DataTable();

            // One flag gathers every failure: a missing employer reference, no rows, any invalid
            // member or a failed submission. Once it is false, the request is not sent and false
            // is returned.
            bool lblnIsAllDataProcessed = true;

            clsEmployeePensionFund clsEmployeePensionFund = new clsEmployeePensionFund();
            dstEmployeePensionFund.tblEmployeePensionFundDataTable dtEmployeePensionFund = new dstEmployeePensionFund.tblEmployeePensionFundDataTable();

            clsPay clsPay = new clsPay();

            string strPayFrequency = "";
            clsLUPayFrequency clsLookupPayFrequency = new clsLUPayFrequency();

            PayFrequency enmPayFrequency = new PayFrequency();

            int intPayPeriod = 0;

            bool blnCompanyPRPIsAlignedToTax = false;
            bool blnPRPAlignedToCompanyPeriod = false;

            DateTime dtmPRPWeekCommencingDate = new DateTime();
            DateTime dtmPRPWeekCommencingDatePlus6Days = new DateTime();
            DateTime dtmPayslipDate = new DateTime();

            clsCompany clsCompany = new clsCompany();
            BRASAVEL.clsPensionFund clsPensionFund = new BRASAVEL.clsPensionFund();
            dstxNESTEnrolWorkers.vwNESTEnrolWorkersDataTable dtNESTEnrolWorkersSetup = new dstxNESTEnrolWorkers.vwNESTEnrolWorkersDataTable();
            PayPeriodPRPType enmPRPType = new PayPeriodPRPType();

            try
            {
                // employer setup
                if (nestHelper.GetNESTEmployerReferenceNumber(ref lstrNestEmployerReferenceNumber, vlngPKCompany, ref rlsBLLError))
                {
                    objEmployer.NESTEmployerReferenceNumber = lstrNestEmployerReferenceNumber;
                    objEnrolWorkersHeader.Employer = objEmployer;
                    objEnrolWorkersRequest.Header = objEnrolWorkersHeader;

                    clsLookupPayFrequency.GetDescriptionFromPK(ref strPayFrequency, vlngFKLUPayFrequency);

                    //Company PRP settings
                    nestHelper.GetCompanyPRPSettings(vlngPKCompany, ref blnCompanyPRPIsAlignedToTax, ref enmPRPType);

                    // Same inversion as in SubmitEnrolWorker: the helper below takes "aligned to
                    // company period", the opposite of the stored tax-aligned setting.
                    blnPRPAlignedToCompanyPeriod = !(blnCompanyPRPIsAlignedToTax);

                    clsCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(ref intPayPeriod, blnPRPAlignedToCompanyPeriod);

                    clsPay.GetPayslipDateFromPayPeriod(strPayFrequency, vlngPayPeriod, vlngPKCompany, ref dtmPayslipDate);

                    // The window is computed exactly as in the single-employee path, so both paths
                    // select candidates for the same dates.
                    clsPensionFund.GetPayReferencePeriod(dtmPayslipDate, ref dtmPRPWeekCommencingDate, ref dtmPRPWeekCommencingDatePlus6Days, vlngFKLUPayFrequency, vlngPayPeriod, -1, intPayPeriod, enmPRPType, vlngPKCompany);

                    // Loads every enrolment candidate of the company for this frequency whose
                    // dates fall in the window.
                    if (clsPensionFund.GetNESTEnrolWorkersByCompany(vlngPKCompany, vlngFKLUPayFrequency, dtmPRPWeekCommencingDate, dtmPRPWeekCommencingDatePlus6Days, ref dtNESTEnrolWorkersSetup))
                    {
                        foreach (DORVAVO.Datasets.Extended.dstxNESTEnrolWorkers.vwNESTEnrolWorkersRow dr in dtNESTEnrolWorkersSetup)
                        {

                            MemberType objMember = new MemberType();

                            //Assigning the retrieved date to the member 
                            CreateMember(ref objMember, vlngPKCompany, dr);

                            // Invalid members are left out of the list but also block the whole
                            // batch. For example, with 10 rows and 1 invalid member, Detail holds
                            // 9 members, nothing is sent, and the messages name the one invalid
                            // employee.
                            if (ValidateMember(objMember, vlngPKCompany, ref rlsBLLError))
                            {
                                lsMember.Add(objMember);
                            }
                            else
                            {
                                lblnIsAllDataProcessed = false;
                            }
                        }
                    }
                    else
                    {
                        lblnIsAllDataProcessed = false;

                        rlsBLLError.Add(new clsBLLMessage("There are no members to enrol for selection.", clsEnum.enmMessageType.Error));
                    }
                    // Detail is filled even when the batch will not be sent.
                    objEnrolWorkersRequest.Detail = lsMember.ToArray();

                    clsLookupPayFrequency.GetEnumFromPK(ref enmPayFrequency, vlngFKLUPayFrequency);

                    if (lblnIsAllDataProcessed)
                    {
                        // A failed submission turns the overall result false. The reasons are left
                        // in rlsBLLError by SubmitEnrolWorkersXmlToNest.
                        if (!SubmitEnrolWorkersXmlToNest(objEnrolWorkersRequest, vlngPKCompany, vstrAuthEncString, vlngPayPeriod, enmPayFrequency, vblnSupressResponseTime, ref rlsBLLError))
                        {
                            lblnIsAllDataProcessed = false;
                        }
                    }
                }
                else
                {
                    lblnIsAllDataProcessed = false;
                }
            }
            catch (Exception ex)
            {
                lblnIsAllDataProcessed = false;
                throw ex;
            }


            return lblnIsAllDataProcessed;
        }

        /// <summary>
        /// Runs every check, not just the first that fails, so a member can produce several
        /// messages. Each message carries the company name and the member's forename and surname,
        /// and the result is false if any check fails.
        /// </summary>
        internal bool ValidateMember(MemberType vobjMember, int vlngPKCompany, ref List<clsBLLMessage> lsBLLMessage)
        {
            bool blnReturn = true;
            clsCompany clsCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            // A new blank company row is used for the message text when the company lookup fails.
            dstCompany.tblCompanyRow drCompany = (dstCompany.tblCompanyRow)dtCompany.NewRow();
            try
            {
                if (clsCompany.GetCompanyRow(vlngPKCompany, ref dtCompany))
                {
                    drCompany = (dstCompany.tblCompanyRow)dtCompany.Rows[0];
                }

                // Payment Source
                if (vobjMember.PaymentSource == null || vobjMember.PaymentSource.PaymentSourceName == "(None)")
                {
                    blnReturn = false;
                    lsBLLMessage.Add(new clsBLLMessage("Employee Validation", "Company: " + drCompany.strCompanyName, "Payment Source missing for employee: " + vobjMember.Forename + " " + vobjMember.Surname, clsEnum.enmMessageType.Error));
                }

                // Address
                if (vobjMember.Address.AddressLine1 == "")
                {
                    blnReturn = false;
                    lsBLLMessage.Add(new clsBLLMessage("Employee Validation", "Company: " + drCompany.strCompanyName, "Address Line 1 missing for employee: " + vobjMember.Forename + " " + vobjMember.Surname, clsEnum.enmMessageType.Error));
                }

                // Postcode 
                if (vobjMember.Address.PostCode == "")
                {
                    blnReturn = false;
                    lsBLLMessage.Add(new clsBLLMessage("Employee Validation", "Company: " + drCompany.strCompanyName, "Postcode missing for employee: " + vobjMember.Forename + " " + vobjMember.Surname, clsEnum.enmMessageType.Error));
                }

                // Date of Birth 
                if (vobjMember.DateOfBirth <= clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    blnReturn = false;
                    lsBLLMessage.Add(new clsBLLMessage("Employee Validation", "Company: " + drCompany.strCompanyName, "Date of Birth missing for employee: " + vobjMember.Forename + " " + vobjMember.Surname, clsEnum.enmMessageType.Error));
                }

                // Date of Birth 
                if (vobjMember.DateOfBirth <= clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    blnReturn = false;
                    lsBLLMessage.Add(new clsBLLMessage("Employee Validation", "Company: " + drCompany.strCompanyName, "Date of Birth missing for employee: " + vobjMember.Forename + " " + vobjMember.Surname, clsEnum.enmMessageType.Error));
                }

                // Payment Source
                if (vobjMember.PaymentSource != null && vobjMember.PaymentSource.ToString().ToLower() == "(none)")
                {
                    blnReturn = false;
                    lsBLLMessage.Add(new clsBLLMessage("Employee Validation", "Company: " + drCompany.strCompanyName, "Payment Source not set for employee: " + vobjMember.Forename + " " + vobjMember.Surname, clsEnum.enmMessageType.Error));
                }

                // Group
                if (vobjMember.Group == null || vobjMember.Group.ToString().ToLower() == "(none)")
                {
                    blnReturn = false;
                    lsBLLMessage.Add(new clsBLLMessage("Employee Validation", "Company: " + drCompany.strCompanyName, "Payment Source not set for employee: " + vobjMember.Forename + " " + vobjMember.Surname, clsEnum.enmMessageType.Error));
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Registers the XML prefixes used when serializing the request. The address and request
        /// prefixes sit around the common ones that the helper adds.
        /// </summary>
        internal bool AddEnrolWorkersNamespaces(ref XmlSerializerNamespaces rxsn)
        {
            try
            {
                rxsn.Add("add", "http://www.ws.nestpensions.org.uk/ns/Address");
                clsNestHelper.clsNestHelper objNestHelper = new clsNestHelper.clsNestHelper();
                objNestHelper.AddCommonNameSpaces(ref rxsn);
                rxsn.Add("ewr", "http://www.ws.nestpensions.org.uk/ns/EnrolWorkersRequest");
                rxsn.Add("xsischemaLocation", "http://www.ws.nestpensions.org.uk/ns/EnrolWorkersRequest EnrolWorkersRequest.xsd ");
                rxsn.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance");
            }

            catch (Exception ex)
            {
                throw ex;
            }

            return true;
        }

        /// <summary>
        /// Serializes the request, POSTs it to the enrol-workers endpoint and branches on the
        /// X-NEST-STATUS response header. On SUCCESS, it may wait for NEST and fetch the result
        /// right away. HTTP errors raised as WebException are turned into messages and, where
        /// possible, into transaction records.
        /// </summary>
        internal bool SubmitEnrolWorkersXmlToNest(EnrolWorkersRequest vobjEnrolWorkersRequest, int vlngPKCompany, string vstrAuthEncString, int vlngTaxPeriod, PayFrequency venmPayFrequency, bool vblnSupressResponseTime, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnReturnValue = true;

            string lstrURI = "";
            byte[] lbyteApplication = new byte[0];
            UTF8Encoding lobjEncoding = new UTF8Encoding();

            // bulk data
            string requestedStatus = "";
            object objUploadResponse = new object();
            string strNestStatus = "";
            List<int> lstrEmployees = new List<int>();

            // Stays 0 throughout. It is the period argument of the transaction records made on
            // FAILED and acct_locked.
            int le_pk = 0;
            int autoCreatedEmployeeSubmissionLinkID = 0;
            DateTime expectedCompletionTime;

            int lngPKNestTransaction = 0;

            clsNestHelper.clsNestHelper clsNestHelper = new NorteTor.NEST.clsNestHelper.clsNestHelper();

            // Passed as the flag argument of IsDateTimeWithinOneMinute and
            // WaitTillExpectedCompletionTime. PollEnrolWorkers passes vblnUseExpectedDate in the
            // same position.
            bool extraLogging = true;

            string filename = "";
            clsCompany clsCompany = new clsCompany();

            try
            {
                strCompanyName = clsCompany.GetCompanyName(vlngPKCompany);

                //Get the URI from the Table
                blnReturnValue = clsNestHelper.GetNESTURI(ref lstrURI);

                //add the endpoint specific url part to the base
                lstrURI = lstrURI + "enrol-workers";

                //get the XML and serialize
                StringWriter strwriter = new StringWriter();
                XmlWriter objXmlWriter = XmlWriter.Create(strwriter);
                XmlSerializerNamespaces lrsn = new XmlSerializerNamespaces();

                clsNestEnrolWorkers objSubmissions = new clsNestEnrolWorkers();

                objSubmissions.AddEnrolWorkersNamespaces(ref lrsn);

                // The endpoint URI is also given to the serializer as its default namespace.
                XmlSerializer xs = new XmlSerializer(typeof(EnrolWorkersRequest), lstrURI);

                xs.Serialize(objXmlWriter, vobjEnrolWorkersRequest, lrsn);

                String lstrRequestXML = strwriter.ToString();

                //initialize the request
                HttpWebRequest lWebRequest = (HttpWebRequest)WebRequest.Create(lstrURI);

                //rest initialization
                //  Create the WebRequest with XML payload

                clsNestHelper.CreateRequest("POST", lstrURI, ref lstrRequestXML, ref lWebRequest, ref lbyteApplication, ref lobjEncoding, vstrAuthEncString);

                using (var stream = lWebRequest.GetRequestStream())
                {
                    stream.Write(lbyteApplication, 0, lbyteApplication.Length);
                }


                // GetResponse throws WebException for error HTTP statuses, so only accepted calls
                // reach the header checks. The using statement covers the whole if/else-if chain
                // that follows.
                using (var lWebResponse = (HttpWebResponse)lWebRequest.GetResponse())

                //means NEST has accepted the file as is; hence returns a acknowledgementID
                if (lWebResponse.Headers["X-NEST-STATUS"] == "SUCCESS")
                {
                    //clear any old errors that may exist... we don't want to have to deal with old errors..
                    clsNestHelper.ClearPreviousErrorsByAckID(Convert.ToInt32(lWebResponse.Headers["X-ACKID"]), ref rlsBLLError);

                    //nest transaction
                    clsNestHelper.InsertNestTransaction(lWebResponse, vlngPKCompany, (int)GalneRen.Pensions.Enums.NESTSubmissionType.EnrolWorkers, (int)GalneRen.Pensions.Enums.NESTSubmissionStatus.Pending, ref lngPKNestTransaction, vlngTaxPeriod, default(PayFrequency), lstrRequestXML, ref rlsBLLError);

                    //link employees with transaction
                    ReturnListOfEnrolWorkersEmployees(vobjEnrolWorkersRequest, ref lstrEmployees);

                    //loop through employee list and add to autoenrolsubmissionemployeelink
                    foreach (int x in lstrEmployees)
                    {
                        clsNestHelper.InsertNestSubmissionEmployeeLink(x, lngPKNestTransaction, ref rlsBLLError, ref autoCreatedEmployeeSubmissionLinkID);
                    }

                    // If NEST expects to finish within about a minute, the method waits and polls
                    // now. Otherwise it returns true and tells the user when to expect the
                    // response, leaving the transaction Pending for PollEnrolWorkers.
                    expectedCompletionTime = clsNestHelper.GetExpectedCompletionTimeFromResponse(lWebResponse);
                    if (clsNestHelper.IsDateTimeWithinOneMinute(expectedCompletionTime, extraLogging))
                    {
                        clsNestHelper.WaitTillExpectedCompletionTime(expectedCompletionTime, extraLogging);

                        // STATUS response message section

                        //now we have the acknowledgmentid we can construct a new URI for the acknowledgement once it is ready
                        int lstrAcknowledgementID = Convert.ToInt32(lWebResponse.Headers["X-ACKID"]);
                        // GetStatus refreshes requestedStatus, which GetResponse then takes as its
                        // request argument, and updates the expected completion time for a second
                        // wait.
                        clsNestHelper.GetStatus(lstrAcknowledgementID, (int)GalneRen.Pensions.Enums.NESTSubmissionType.EnrolWorkers, ref rlsBLLError, ref requestedStatus, ref expectedCompletionTime, ref lngPKNestTransaction, vstrAuthEncString);
                        if (clsNestHelper.IsDateTimeWithinOneMinute(expectedCompletionTime, extraLogging))
                        {
                            clsNestHelper.WaitTillExpectedCompletionTime(expectedCompletionTime, extraLogging);

                            // RESPONSE section
                            //varying response objectss...
                            //now that we have the status let's get our response document and our flat response string
                            XmlSerializer objResponse = new XmlSerializer(typeof(NorteTor.NEST.NESTEnrolWorkersResponse.EnrolWorkersResponse));



                            String responseXMLDebug = "";
                            // GetResponse deserializes the response into objUploadResponse and
                            // sets strNestStatus and the raw XML. Those three values drive
                            // ProcessEnrolWorkerResponse.
                            if (clsNestHelper.GetResponse(requestedStatus, ref requestedStatus, ref objUploadResponse, ref strNestStatus, vstrAuthEncString, objResponse, lngPKNestTransaction, ref responseXMLDebug, ref rlsBLLError))
                            {
                                NorteTor.NEST.clsNestHelper.clsNestHelper.OutputDebugXML(responseXMLDebug);
                                ProcessEnrolWorkerResponse(objUploadResponse, strNestStatus, lstrAcknowledgementID, lngPKNestTransaction, responseXMLDebug, ref rlsBLLError);

                            }
                            else
                            {
                                blnReturnValue = false;
                            }
                        }
                        else
                        {
                            blnReturnValue = true;
                            if (!vblnSupressResponseTime)
                            {
                                // The expected time is shown in local time as day/month/year and
                                // hours:minutes, as an information message rather than an error.
                                rlsBLLError.Add(new clsBLLMessage("Expected response time is " + expectedCompletionTime.ToLocalTime().ToString("dd/MM/yyyy") + " at " + expectedCompletionTime.ToLocalTime().ToString("HH:mm"), clsEnum.enmMessageType.Information));
                            }
                        }
                    }
                    else
                    {
                        blnReturnValue = true;
                        if (!vblnSupressResponseTime)
                        {
                            rlsBLLError.Add(new clsBLLMessage("Expected response time is " + expectedCompletionTime.ToLocalTime().ToString("dd/MM/yyyy") + " at " + expectedCompletionTime.ToLocalTime().ToString("HH:mm"), clsEnum.enmMessageType.Information));
                        }
                    }
                }
                else if (lWebResponse.Headers["X-NEST-STATUS"] == "FAILED")
                {
                    // The request XML is output for debugging before the failure is recorded.
                    NorteTor.NEST.clsNestHelper.clsNestHelper.OutputDebugXML(lstrRequestXML);
                    // On FAILED the transaction is recorded with le_pk, which is always 0, in
                    // place of the tax period. The response body is then decoded as the upload
                    // response object that ProcessEnrolWorkerResponse expects.
                    clsNestHelper.InsertNestTransaction(lWebResponse, vlngPKCompany, (int)GalneRen.Pensions.Enums.NESTSubmissionType.EnrolWorkers, (int)GalneRen.Pensions.Enums.NESTSubmissionStatus.Failed, ref lngPKNestTransaction, le_pk, venmPayFrequency, lstrRequestXML, ref rlsBLLError);
                    blnReturnValue = ProcessEnrolWorkerResponse(new XmlSerializer(typeof(NorteTor.NEST.NESTEnrolWorkersResponse.EnrolWorkersResponse)).Deserialize(lWebResponse.GetResponseStream()), lWebResponse.Headers["X-NEST-STATUS"], Convert.ToInt32(lWebResponse.Headers["X-ACKID"]), lngPKNestTransaction, lstrRequestXML, ref rlsBLLError);

                }
                else if (lWebResponse.Headers["X-NEST-STATUS"] == "acct_locked")
                {
                    // A locked account is recorded under its own submission type, AccountLocked,
                    // with Failed status, and the user is sent to the NEST portal.
                    clsNestHelper.InsertNestTransaction(lWebResponse, vlngPKCompany, (int)GalneRen.Pensions.Enums.NESTSubmissionType.AccountLocked, (int)GalneRen.Pensions.Enums.NESTSubmissionStatus.Failed, ref lngPKNestTransaction, le_pk, venmPayFrequency, lstrRequestXML, ref rlsBLLError);
                    blnReturnValue = false;
                    rlsBLLError.Add(new clsBLLMessage("Account Locked - Please view NEST portal for further information.", clsEnum.enmMessageType.Error));

                }
            }
            catch (WebException ex)
            {

                //now we handle the error...

                //error code messages
                //422 or any others...
                if (ex.Message == "The remote server returned an error: (422) Unprocessable Entity.")
                {
                    // A 422 response is recognised only by this exact message text. Its error body
                    // is handed to ProcessErrorXML, which turns it into messages for this
                    // submission type.
                    clsNestHelper.ProcessErrorXML(ex, (int)GalneRen.Pensions.Enums.NESTSubmissionType.EnrolWorkers, vlngPKCompany, ref rlsBLLError);
                    blnReturnValue = false;
                }
                else if (ex.Message == "Unable to connect to the remote server")
                {
                    // Connection failures are likewise matched by exact text and produce a
                    // connectivity message without any transaction record.
                    rlsBLLError.Add(new clsBLLMessage("Unable to connect to NEST. Please check your internet connection and firewall.", clsEnum.enmMessageType.Error));
                    blnReturnValue = false;
                }
                else
                {
                    // For any other web error, HandleStatusCodeError builds the messages and sets
                    // filename. An error transaction holding the HTTP status code is inserted only
                    // when the exception carries an HTTP response.
                    clsNestHelper.HandleStatusCodeError(ex, strCompanyName, ref filename, ref rlsBLLError);
                    //insert nesttransaction
				    HttpWebResponse webresponse = ex.Response as HttpWebResponse;
                    if (webresponse != null)
                    {
                        clsNestHelper.InsertErrorWebExceptionNestTransaction((int)webresponse.StatusCode, vlngPKCompany, (int)GalneRen.Pensions.Enums.NESTSubmissionType.EnrolWorkers, filename, ref rlsBLLError);
                    }
				
                    blnReturnValue = false;
                }

            }
            catch (Exception ex)
            {
                throw ex;
            }


            return blnReturnValue;
        }

        /// <summary>
        /// <para>Loop through the request xml and look for employees </para>
        /// </summary>
        /// 

        internal bool ReturnListOfEnrolWorkersEmployees(EnrolWorkersRequest vobjEnrolWorkersRequest, ref List<int> rlsEmployees)
        {
            // Appends one integer employee key per request member to the caller's list without
            // clearing it first. A non-numeric identifier makes Convert.ToInt32 throw.
            bool blnReturnValue = true;

            try
            {
                foreach (NorteTor.NEST.NESTEnrolWorkersRequest.MemberType x in vobjEnrolWorkersRequest.Detail)
                {
                    rlsEmployees.Add(Convert.ToInt32(x.UniqueRecordIdentifier));
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// <para>Process enrol workers response</para>
        /// </summary>
        /// 

        internal bool ProcessEnrolWorkerResponse(object vobjUploadResponse, string vstrNestStatus, int vintAcknowledgementId, int vlngPKNestTransaction, string vstrXML, ref List<clsBLLMessage> rlsBLLError)
        {
            // Looks up the transaction by acknowledgement ID and sets its status from the NEST
            // status string. SUCCESS marks employees as sent, PARTIAL and FAILED record
            // per-employee errors, and only FAILED or an unknown ID returns false.
            bool blnReturnValue = true;

            NorteTor.NEST.NESTEnrolWorkersResponse.EnrolWorkersResponse objNestEnrolWorkersResponse;
            int lngPKNestTransaction = 0;
            string lstrNestEmployerReferenceNumberFromTransaction = "";

            clsNestHelper.clsNestHelper clsNestHelper = new NorteTor.NEST.clsNestHelper.clsNestHelper();

            try
            {
                // The transaction key used below is the one found by this acknowledgement lookup.
                // Any status string other than the three handled ones updates nothing and returns
                // true.
                if (clsNestHelper.SelectNestTransactionValues(vintAcknowledgementId, ref lngPKNestTransaction, ref lstrNestEmployerReferenceNumberFromTransaction))
                {
                    // The cast throws InvalidCastException if the caller passes something other
                    // than an EnrolWorkersResponse.
                    objNestEnrolWorkersResponse = (NorteTor.NEST.NESTEnrolWorkersResponse.EnrolWorkersResponse)vobjUploadResponse;

                    /***nest transaction status***/
                    //different responses determine different actions..
                    if (vstrNestStatus == "SUCCESS")
                    {
                        clsNestHelper.UpdateNestTransaction(lngPKNestTransaction, (int)GalneRen.Pensions.Enums.NESTSubmissionStatus.Successful, clsDefaultColumnValues.dtm_DEFAULT_VALUE, true, vstrXML, ref rlsBLLError);
                        // Only a full success stamps the submission-sent date on employees and
                        // marks their latest auto-enrol history row Successful.
                        SetEnrolWorkersSubmissionSent(lngPKNestTransaction, ref rlsBLLError);
                    }
                    else if (vstrNestStatus == "PARTIAL")
                    {
                        //there was a problem with an employees data; hence we will trap this and record the error...
                        clsNestHelper.UpdateNestTransaction(lngPKNestTransaction, (int)GalneRen.Pensions.Enums.NESTSubmissionStatus.Partial, clsDefaultColumnValues.dtm_DEFAULT_VALUE, true, vstrXML, ref rlsBLLError);
                        UpdateNestTransactionEnrolWorkersError(lngPKNestTransaction, objNestEnrolWorkersResponse, ref rlsBLLError);
                    }
                    else if (vstrNestStatus == "FAILED")
                    {
                        //there was a problem with an employees data; hence we will trap this and record the error...
                        clsNestHelper.UpdateNestTransaction(lngPKNestTransaction, (int)GalneRen.Pensions.Enums.NESTSubmissionStatus.Failed, clsDefaultColumnValues.dtm_DEFAULT_VALUE, true, vstrXML, ref rlsBLLError);
                        UpdateNestTransactionEnrolWorkersError(lngPKNestTransaction, objNestEnrolWorkersResponse, ref rlsBLLError);
                        blnReturnValue = false;
                    }

                }
                else
                {
                    blnReturnValue = false;
                    rlsBLLError.Add(new clsBLLMessage("Invalid Acknowledgement ID.", clsEnum.enmMessageType.Error));
                }

            }
            catch (Exception ex)
            {
                throw ex;
            }


            return blnReturnValue;
        }

        /// <summary>
        /// For each error message in the response, this records a submission error on that
        /// employee's link and adds a user message, using the employee's name when it can be found.
        /// It then saves the last message text and a status derived from it on the transaction row.
        /// </summary>
        internal bool UpdateNestTransactionEnrolWorkersError(int vlngPKNestTransaction, NorteTor.NEST.NESTEnrolWorkersResponse.EnrolWorkersResponse objNestEnrolWorkersResponse, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnReturn = true;

            clsNestTransaction clsNestTransaction = new BRASAVEL.clsNestTransaction();
            dstNestTransaction.tblNestTransactionDataTable dtNestTransactionError = new dstNestTransaction.tblNestTransactionDataTable();
            dstNestTransaction.tblNestTransactionRow drNestTransactionError;

            int intPKNestTransactionError = 0;
            string msgDescription = "";
            int lnglngPKEmployeeSubmissionLink = 0;
            int lngPKEmployee = 0;
            bool blnExceptionThrown = true;

            clsNestHelper.clsNestHelper clsNestHelper = new NorteTor.NEST.clsNestHelper.clsNestHelper();

            NESTSubmissionStatus enmNestSubmissionStatus = new NESTSubmissionStatus();

            BRASAVEL.clsEmployee clsEmployee = new BRASAVEL.clsEmployee();
            string firstName = "";
            string lastName = "";
            try
            {
                clsNestTransaction.GetNestTransactionRow(vlngPKNestTransaction, ref dtNestTransactionError);

                // The transaction row is expected to exist, since Rows[0] is read without
                // checking.
                drNestTransactionError = (DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionRow)dtNestTransactionError.Rows[0];

                foreach (ErrorInfoType error in objNestEnrolWorkersResponse.Messages)
                {
                    // The employee key comes back from NEST in UniqueRecordIdentifier, exactly as
                    // CreateMember sent it. It is used to find the link row created at submission.
                    lngPKEmployee = Convert.ToInt32(error.UniqueRecordIdentifier);
                    clsNestHelper.SelectNestSubmissionEmployeeLink(vlngPKNestTransaction, lngPKEmployee, ref lnglngPKEmployeeSubmissionLink);
                    // Only the first error of each message entry is recorded, both as the stored
                    // submission error and as the user message.
                    clsNestHelper.CreateSubmissionError(lnglngPKEmployeeSubmissionLink, error.Error[0].ErrorCode, error.Error[0].ErrorMessage, ref rlsBLLError);
                    msgDescription = error.Error[0].ErrorMessage;
                    // The stored submission error keeps NEST's original wording. Only the message
                    // shown to the user is rewritten.
                    ImproveNESTError(ref msgDescription);

                    if (clsEmployee.GetEmployeeName(lngPKEmployee, ref firstName, ref lastName))
                    {
                        rlsBLLError.Add(new clsBLLMessage("", firstName + " " + lastName, msgDescription, clsEnum.enmMessageType.Error));
                    }
                    else
                    {
                        rlsBLLError.Add(new clsBLLMessage(msgDescription, clsEnum.enmMessageType.Error));
                    }
                }

                //update the nest submission table...
                drNestTransactionError.strErrorMessage = msgDescription;
                // After the loop, msgDescription holds the last message's text. For example, with
                // three errors the transaction stores the third one, and with none it stores an
                // empty string.
                clsNestHelper.GetStatusFromFailedMessage(msgDescription, ref enmNestSubmissionStatus);
                drNestTransactionError.lngenmStatus = (int)enmNestSubmissionStatus;
                blnReturn = clsNestTransaction.SaveRow(drNestTransactionError, ref intPKNestTransactionError, ref rlsBLLError);
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Rewrites two known NEST errors into instructions for the user and leaves other text
        /// unchanged. For example, "We haven't got a record of the group Staff in our system."
        /// loses its case-sensitivity sentence, then its prefix becomes "Group '", and its ending
        /// becomes "' does not exist within NEST. Retrieve NEST setup ...", giving "Group 'Staff'
        /// does not exist within NEST. ...".
        /// </summary>
        private bool ImproveNESTError(ref string rstrErrorMessage)
        {
            bool blnReturn = true;
            try
            {
                if (rstrErrorMessage.Contains("We haven't got a record of the group"))
                {
                    rstrErrorMessage = rstrErrorMessage.Replace("This field is case sensitive and the value you provide must exactly match the group name given when it was set up. Please check and try again.", "");
                    rstrErrorMessage = rstrErrorMessage.Replace("We haven't got a record of the group ", "Group '");
                    rstrErrorMessage = rstrErrorMessage.Replace(" in our system.", "' does not exist within NEST. Retrieve NEST setup or check your NEST account for a valid group.");
                }
                else if (rstrErrorMessage.Contains("This isn't a valid Payment source for this employer."))
                {
                    // The payment source error is replaced in full rather than edited, so none of
                    // NEST's original wording remains.
                    rstrErrorMessage = "Payment source assigned to employee does not exist within NEST. Retrieve NEST setup or check your NEST account for a valid payment source.";
                }
                        
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// <para>Polls NEST for acknowledgement ID for enrol workers</para>
        /// </summary>
        /// 

        public bool PollEnrolWorkers(int vintAcknowledgementId, string vstrAuthEncString, bool vblnUseExpectedDate, bool vblnSupressResponseTime, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnReturnValue = true;

            int lngPKNestTransaction = 0;

            clsNestHelper.clsNestHelper clsNestHelper = new NorteTor.NEST.clsNestHelper.clsNestHelper();

            // Starts at the default value. SelectNestTransactionValues replaces it with the stored
            // expected time when the acknowledgement ID is found.
            DateTime dtmExpectedCompletionTime = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            string requestedStatus = "";
            string strNestStatus = "";
            object objUploadResponse = new object();

            String responseXMLDebug = "";
            XmlSerializer objResponse;

            try
            {
                if (clsNestHelper.SelectNestTransactionValues(vintAcknowledgementId, ref dtmExpectedCompletionTime))
                {
                    if (clsNestHelper.IsDateTimeWithinOneMinute(dtmExpectedCompletionTime, vblnUseExpectedDate))
                    {
                        clsNestHelper.WaitTillExpectedCompletionTime(dtmExpectedCompletionTime, vblnUseExpectedDate);
                        
                        // When GetStatus fails, the method still returns true and only shows the
                        // expected response time, unless response-time messages are suppressed.
                        if(clsNestHelper.GetStatus(vintAcknowledgementId, (int)GalneRen.Pensions.Enums.NESTSubmissionType.EnrolWorkers, ref rlsBLLError, ref requestedStatus, ref dtmExpectedCompletionTime, ref lngPKNestTransaction, vstrAuthEncString))
                        {
                            // An empty status result means nothing is fetched yet. The method
                            // returns true without adding a message.
                            if (requestedStatus != "")
                            {
                                // If the refreshed expected time is not close, the method returns
                                // true silently, and the transaction can be polled again later.
                                if (clsNestHelper.IsDateTimeWithinOneMinute(dtmExpectedCompletionTime, vblnUseExpectedDate))
                                {
                                    clsNestHelper.WaitTillExpectedCompletionTime(dtmExpectedCompletionTime, vblnUseExpectedDate);

                                    objResponse = new XmlSerializer(typeof(NorteTor.NEST.NESTEnrolWorkersResponse.EnrolWorkersResponse));

                                    if (clsNestHelper.GetResponse(requestedStatus, ref requestedStatus, ref objUploadResponse, ref strNestStatus, vstrAuthEncString, objResponse, lngPKNestTransaction, ref responseXMLDebug, ref rlsBLLError))
                                    {
                                        NorteTor.NEST.clsNestHelper.clsNestHelper.OutputDebugXML(responseXMLDebug);
                                        // Unlike the immediate path in
                                        // SubmitEnrolWorkersXmlToNest, the result of processing
                                        // the response becomes the method's result, so a FAILED
                                        // response returns false here.
                                        blnReturnValue = ProcessEnrolWorkerResponse(objUploadResponse, strNestStatus, vintAcknowledgementId, lngPKNestTransaction, responseXMLDebug, ref rlsBLLError);

                                    }
                                    else
                                    {
                                        blnReturnValue = false;
                                    }
                                }
                            }
                        }
                        else
                        {
                            blnReturnValue = true;
                            if (!vblnSupressResponseTime)
                            {
                                rlsBLLError.Add(new clsBLLMessage("Expected response time is " + dtmExpectedCompletionTime.ToLocalTime().ToString("dd/MM/yyyy") + " at " + dtmExpectedCompletionTime.ToLocalTime().ToString("HH:mm"), clsEnum.enmMessageType.Information));
                            }
                        }
                    }
                    else
                    {
                        blnReturnValue = true;
                        if (!vblnSupressResponseTime)
                        {
                            rlsBLLError.Add(new clsBLLMessage("Expected response time is " + dtmExpectedCompletionTime.ToLocalTime().ToString("dd/MM/yyyy") + " at " + dtmExpectedCompletionTime.ToLocalTime().ToString("HH:mm"), clsEnum.enmMessageType.Information));
                        }
                    }
                }
                else
                {
                    blnReturnValue = false;
                    rlsBLLError.Add(new clsBLLMessage("Invalid Acknowledgement ID.", clsEnum.enmMessageType.Error));
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Stamps every employee linked to the transaction with the current local time as the
        /// enrol-workers submission date. It also marks each employee's most recent auto-enrol
        /// history row Successful.
        /// </summary>
        private bool SetEnrolWorkersSubmissionSent(int vlngPKNestTransaction, ref List<clsBLLMessage> rlsBLLError)
        {
            // The result reflects only the last employee save. With no linked employees, the loop
            // does not run and false is returned.
            bool blnReturn = false;
            clsEmployee clsEmployee = new clsEmployee();
            clsAutoEnrolHistory clsAutoEnrolHistory = new clsAutoEnrolHistory();
            dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dtAutoEnrolHistory = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();
            dstAutoEnrolHistory.tblAutoEnrolHistoryRow drAutoEnrolHistory = (dstAutoEnrolHistory.tblAutoEnrolHistoryRow)dtAutoEnrolHistory.NewRow();

            dstEmployee.tblEmployeeDataTable dtEmployee = new dstEmployee.tblEmployeeDataTable();
            dstEmployee.tblEmployeeRow drEmployee;
            int intPKEmployee = 0;
            List<int> lstrEmployees = new List<int>();
            clsNestHelper.clsNestHelper clsNestHelper = new clsNestHelper.clsNestHelper();
            try
            {
                // Builds the list of employees to update from the link rows written when the
                // request was sent.
                clsNestHelper.ReturnEmployeeListForNestTransaction(vlngPKNestTransaction, ref lstrEmployees, ref rlsBLLError);

                foreach(int e in lstrEmployees)
                {
                    clsEmployee.GetEmployeeRow(e, ref dtEmployee);
                    // Takes the first row of the table as this employee's row. The same table
                    // object is reused across iterations.
                    drEmployee = (dstEmployee.tblEmployeeRow)dtEmployee.Rows[0];
                    drEmployee.dtmEnrolWorkersSubmissionSent = System.DateTime.Now;
                    // intPKEmployee is used only as the key output of the two save calls. Its
                    // value is not read afterwards.
                    blnReturn = clsEmployee.SaveRow(drEmployee, ref intPKEmployee, ref rlsBLLError);

                    // Employees without any auto-enrol history row keep the submission date stamp,
                    // but no history row is updated for them.
                    if (clsAutoEnrolHistory.GetMostRecentAutoEnrolHistoryRowByFKEmployee(e, ref drAutoEnrolHistory))
                    {
                        drAutoEnrolHistory.lngenmSubmissionStatus = (int)GalneRen.Payroll.Enums.SubmissionStatus.Successful;
                        clsAutoEnrolHistory.SaveRow(drAutoEnrolHistory, ref intPKEmployee, ref rlsBLLError);
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }

        #endregion
    }
}
