/*
 * Builds a NEST set-up-new-employer request from form data and company, tax district and pay
 * frequency records, posts it as XML, and records the outcome locally. SubmitNewEmployer first
 * runs CreateXML, which collects every validation problem into the caller's message list and
 * returns false if any was found. It then runs SubmitXML, which serializes the request, sends it
 * and branches on the X-NEST-STATUS response header. On SUCCESS, CreateNewPension saves the AE
 * group and pension fund rows before any polling, because ProcessSetupNewEmployerResponse finds
 * that pension fund row by the same acknowledgement ID to store the scheme reference.
 * PollSetupNewEmployer repeats the status check later from a stored acknowledgement ID.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Text;
using System.Xml;
using System.Xml.Serialization;
using BRASAVEL;
using DORVAVO.Datasets.Standard;
using NorteTor.NEST.NESTSetupNewEmployerFormData;
using NorteTor.NEST.NESTSetupNewEmployerRequest;
using NorteTor.NEST.NESTSetupNewEmployerResponse;
using GalneRen.AutoEnrolment.Enums;
using GalneRen.Generic.Enums;
using GalneRen.Generic.Constants;
using GalneRen.Payroll.Enums;
using GalneRen.Pensions.Enums;
using GalneRen.Pensions.Constants;
using PayFrequency = GalneRen.Payroll.Enums.PayFrequency;
using ErrorInfoType = NorteTor.NEST.NESTRetrieveSchedulesResponse.ErrorInfoType;
using NESTSubmissionStatus = GalneRen.Pensions.Enums.NESTSubmissionStatus;

namespace NorteTor.NEST.NESTSetupNewEmployer
{
    /// <summary>
    /// Each method creates its own helper and data objects and hands results back through ref
    /// parameters and the caller's message list. The only field any method writes is the company
    /// name cached by SubmitXML.
    /// </summary>
    public class clsNESTSetupNewEmployer
    {
        #region Declarations
        List<clsBLLMessage> mlsBLLError = new List<clsBLLMessage>();
        /// <summary>
        /// Set from the company key at the start of each SubmitXML call and passed to
        /// HandleStatusCodeError, so it holds the name for the most recent submission made through
        /// this instance.
        /// </summary>
        string strCompanyName = "";
        #endregion
        /// <summary>
        /// Builds the set up new employer request from the form data and submits it to NEST
        /// </summary>
        /// <param name="vobjNESTSetupEmployerFormData"></param>
        /// <param name="vlngPKCompany"></param>
        /// <param name="vstrAuthEncString"></param>
        /// <param name="rlngAcknowledgementId"></param>
        /// <param name="rlsBLLError"></param>
        /// <returns></returns>
        public bool SubmitNewEmployer(clsNESTSetupNewEmployerFormData vobjNESTSetupEmployerFormData, int vlngPKCompany, string vstrAuthEncString, ref int rlngAcknowledgementId, ref List<clsBLLMessage> rlsBLLError)
        {
            bool bReturn = true;
            // Starts empty and is filled in place by CreateXML through the ref argument. It
            // reaches SubmitXML only when CreateXML returns true, so one missing field or an
            // absent company row stops the whole submission and leaves the reasons in rlsBLLError.
            SetUpNewEmployerRequest objNewEmployer = new SetUpNewEmployerRequest();

            if (CreateXML(ref objNewEmployer, vobjNESTSetupEmployerFormData, rlsBLLError))
            {
                // Passing false for the suppress flag means that when the expected completion time
                // fails the one-minute checks, the caller gets an Information message with that
                // time instead of a polled result. rlngAcknowledgementId is only set once the
                // local pension rows are created.
                if (!SubmitXML(objNewEmployer, vlngPKCompany, vstrAuthEncString, ref rlngAcknowledgementId, ref rlsBLLError, false))
                {
                    bReturn = false;
                }
            }
            else
            {
                bReturn = false;
            }

            return bReturn;
        }

        /// <summary>
        /// Replaces commas in the company name with underscores
        /// </summary>
        /// <param name="vstrCompanyName"></param>
        /// <returns></returns>
        private bool ParseCompanyName(ref string vstrCompanyName)
        {
            // Always returns true; the result only matters through the ref string. Every comma is
            // replaced, so "North, South Ltd" becomes "North_ South Ltd". A null name makes
            // Contains throw, and the exception is passed on to the caller.
            bool bReturn = true;

            try
            {
                if (vstrCompanyName.Contains(","))
                {
                    vstrCompanyName = vstrCompanyName.Replace(",", "_");
                }
            }
            catch (Exception eX)
            {
                throw eX;
            }

            return bReturn;
        }


        /// <summary>
        /// Fills the set up new employer request from the form data and company records
        /// </summary>
        /// <param name="robjNewEmployer"></param>
        /// <param name="vobjNESTSetupEmployerFormData"></param>
        /// <param name="rlsBLLError"></param>
        /// <returns></returns>
        private bool CreateXML(ref SetUpNewEmployerRequest robjNewEmployer, clsNESTSetupNewEmployerFormData vobjNESTSetupEmployerFormData, List<clsBLLMessage> rlsBLLError)
        {
            // Starts true, and each failed check sets it false without returning, so one call
            // reports every missing field at once. The only early exit is the missing-company case
            // further down.
            bool bReturn = true;

            //Create emp - EMP
            EmployerBasicBusinessInfoType objEmployerBasicInfo = new EmployerBasicBusinessInfoType();

            //Create emp - PMC
            PrimaryContactInfoType objPrimaryContactInfo = new PrimaryContactInfoType();

            //Create emp - PMC - AddressType
            AddressType objPrimaryContactAddType = new AddressType();

            //Create grp XML
            GroupInfoType objGroupInfo = new GroupInfoType();

            //Create grp - CRD
            ContributionRatesDetailType objGroupInfoCRD = new ContributionRatesDetailType();

            clsBLLMessage objBLLMessage = new clsBLLMessage();
            // Company and tax district data are read by key into these typed tables; only the
            // first row of each is used.
            clsCompany objCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompany;
            clsTaxDistrict objTaxDistrict = new clsTaxDistrict();
            dstTaxDistrict.tblTaxDistrictDataTable dtTaxDistrict = new dstTaxDistrict.tblTaxDistrictDataTable();
            dstTaxDistrict.tblTaxDistrictRow drTaxDistrict;
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            // EmployerPAYEInfo takes a string array; this one-element array carries the single
            // reference built from the tax district code and the company tax reference.
            string[] straPayeReference = new string[1];
            clsDynamicSQL objDynamicSQL = new BRASAVEL.clsDynamicSQL();
            // Stays empty if the band text is not one of the recognised values.
            string strNumberOfWorkersLetter = "";

            clsPay objPay = new clsPay();
            // These two dates receive the bounds of the pay reference period found by the search
            // loop below; the end date becomes the group's EPED.
            DateTime dtmFirstDayInFirstPaySlipPeriodForWMSelected = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            DateTime dtmLastDayInFirstPaySlipPeriodForWMSelected = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            // Zero until a payment frequency branch assigns it; an empty frequency leaves it at
            // zero when the period lookups run.
            PayFrequency enmPayFrequency = 0;
            int intPaySlipCountSelected = 0;
            // Filled from the company's tax-period alignment flag and handed unchanged to every
            // GetPayReferencePeriod call.
            int lngenmPRPDefinition = 0;
            int lngPKPayFrequency = 0;
            // Rewritten by each GetPayslipDateFromPayPeriod call during the period search.
            DateTime dtmPayslipDate = default(DateTime);
            string strPaySlipFrequency = "";
            string strOrganisationName = "";

            PayPeriodPRPType enmPayPeriodPRPType = 0;

            clsConfiguration objConfiguration = new clsConfiguration();
            clsPensionFund objclsPensionFund = new clsPensionFund();

            try
            {
                //Employers - Contact Details
                objCompany.GetCompanyRow(vobjNESTSetupEmployerFormData.lngPKCompany, ref dtCompany);

                if (dtCompany.Rows.Count > 0)
                {
                    // Only the first row returned for the company key is used.
                    drCompany = (dstCompany.tblCompanyRow)dtCompany.Rows[0];
                    strOrganisationName = drCompany.strCompanyName;
                    // Commas in the name are turned into underscores before it is sent as the
                    // organisation name. drCompany.strCompanyName itself is not changed, because
                    // only the local copy is rewritten.
                    ParseCompanyName(ref strOrganisationName);
                    objEmployerBasicInfo.OrganizationName = strOrganisationName;
                    // Kept for the reference period calculation, which runs only when the company
                    // row was found.
                    enmPayPeriodPRPType = (PayPeriodPRPType)drCompany.lngenmPayPeriodPRPType;
                }
                else
                {
                    objBLLMessage = new clsBLLMessage();
                    objBLLMessage.MessageDescription = "Unable to locate company information. Please contact support.";
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                    rlsBLLError.Add(objBLLMessage);
                    bReturn = false;
                    // The null row is the signal used later. The PAYE block is skipped, and the
                    // method returns before pay periods are calculated and before GroupInfo is
                    // attached.
                    drCompany = null;
                }

                // Copied without any check; no message is raised for a default staging date.
                objEmployerBasicInfo.StagingDate = vobjNESTSetupEmployerFormData.dtmStagingDate;

                if (vobjNESTSetupEmployerFormData.strNumberOfWorkers != "")
                {
                    // An unrecognised band string, anything but the seven exact texts (for example
                    // "1-4"), leaves strNumberOfWorkersLetter empty, and no message is added. A
                    // null value is not equal to "" and also reaches this call; the switch then
                    // matches no case.
                    GetNumberOfWorkersLetterFromString(vobjNESTSetupEmployerFormData.strNumberOfWorkers, ref strNumberOfWorkersLetter);
                    objEmployerBasicInfo.NumberOfWorkers = strNumberOfWorkersLetter;
                }
                else
                {
                    objBLLMessage = new clsBLLMessage();
                    objBLLMessage.MessageDescription = "A number of workers within scheme has not been specified.";
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                    rlsBLLError.Add(objBLLMessage);
                    bReturn = false;
                }

                // Attached even when checks above failed; the request is only sent if CreateXML
                // returns true overall.
                robjNewEmployer.EmployerBasicBusinessInfo = objEmployerBasicInfo;

                if (drCompany != null)
                {
                    // The tax district is found through the company's foreign key; its code forms
                    // the first half of the PAYE reference.
                    objTaxDistrict.GetTaxDistrictRow(drCompany.lngFKTaxDistrict, ref dtTaxDistrict);

                    if (dtTaxDistrict.Rows.Count > 0)
                    {
                        drTaxDistrict = (dstTaxDistrict.tblTaxDistrictRow)dtTaxDistrict.Rows[0];

                        // Joined as district code, slash, company tax reference. A district "123"
                        // with tax reference "AB45678" gives "123/AB45678".
                        straPayeReference[0] = drTaxDistrict.strTaxDistrict +
                            "/" +
                            drCompany.strTaxRef;

                        robjNewEmployer.EmployerPAYEInfo = straPayeReference;
                    }
                    else
                    {
                        objBLLMessage = new clsBLLMessage();
                        objBLLMessage.MessageDescription = "Company PAYE Reference is missing.";
                        objBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                        rlsBLLError.Add(objBLLMessage);
                        bReturn = false;
                    }
                }

                //Set contact title.
                if (vobjNESTSetupEmployerFormData.strContactTitle != "")
                {
                    // Only the five exact, case-sensitive spellings are mapped. A non-empty title
                    // such as "Prof" or "mr" leaves Title at TitleType's default value and adds no
                    // message.
                    if (vobjNESTSetupEmployerFormData.strContactTitle == "Mr")
                    {
                        objPrimaryContactInfo.Title = TitleType.Mr;
                    }
                    else if (vobjNESTSetupEmployerFormData.strContactTitle == "Mrs")
                    {
                        objPrimaryContactInfo.Title = TitleType.Mrs;
                    }
                    else if (vobjNESTSetupEmployerFormData.strContactTitle == "Miss")
                    {
                        objPrimaryContactInfo.Title = TitleType.Miss;
                    }
                    else if (vobjNESTSetupEmployerFormData.strContactTitle == "Ms")
                    {
                        objPrimaryContactInfo.Title = TitleType.Ms;
                    }
                    else if (vobjNESTSetupEmployerFormData.strContactTitle == "Dr")
                    {
                        objPrimaryContactInfo.Title = TitleType.Dr;
                    }
                }
                else
                {
                    objBLLMessage = new clsBLLMessage();
                    objBLLMessage.MessageDescription = "A title has not been specified.";
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                    rlsBLLError.Add(objBLLMessage);
                    bReturn = false;
                }

                //Set contact forename.
                if (vobjNESTSetupEmployerFormData.strContactForename != "")
                {
                    // Only the empty string is rejected here and in the other contact checks; any
                    // other text, including spaces, is copied as given.
                    objPrimaryContactInfo.Forename = vobjNESTSetupEmployerFormData.strContactForename;
                }
                else
                {
                    objBLLMessage = new clsBLLMessage();
                    objBLLMessage.MessageDescription = "A primary contact forename has not been specified.";
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                    rlsBLLError.Add(objBLLMessage);
                    bReturn = false;
                }

                //Set contact surname.
                if (vobjNESTSetupEmployerFormData.strContactSurname != "")
                {
                    objPrimaryContactInfo.Surname = vobjNESTSetupEmployerFormData.strContactSurname;
                }
                else
                {
                    objBLLMessage = new clsBLLMessage();
                    objBLLMessage.MessageDescription = "A primary contact surname has not been specified.";
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                    rlsBLLError.Add(objBLLMessage);
                    bReturn = false;
                }

                // Address lines one and two are copied as given, with no empty check, unlike town,
                // postcode and country below.
                objPrimaryContactAddType.AddressLine1 = vobjNESTSetupEmployerFormData.strContactAddress1;
                objPrimaryContactAddType.AddressLine2 = vobjNESTSetupEmployerFormData.strContactAddress2;

                //Contact town/city.
                if (vobjNESTSetupEmployerFormData.strContactTownCity != "")
                {
                    objPrimaryContactAddType.TownOrCity = vobjNESTSetupEmployerFormData.strContactTownCity;
                }
                else
                {
                    objBLLMessage = new clsBLLMessage();
                    objBLLMessage.MessageDescription = "A primary contact address town/city has not been specified.";
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                    rlsBLLError.Add(objBLLMessage);
                    bReturn = false;
                }

                //Post code.
                if (vobjNESTSetupEmployerFormData.strContactPostCode != "")
                {
                    objPrimaryContactAddType.PostCode = vobjNESTSetupEmployerFormData.strContactPostCode;
                }
                else
                {
                    objBLLMessage = new clsBLLMessage();
                    objBLLMessage.MessageDescription = "A primary contact address postcode has not been specified.";
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                    rlsBLLError.Add(objBLLMessage);
                    bReturn = false;
                }

                // A missing country is reported as a Warning rather than an Error. It still sets
                // the result false, so it blocks submission like the other missing fields.
                if (vobjNESTSetupEmployerFormData.strContactCountry != "")
                {
                    objPrimaryContactAddType.CountryName = vobjNESTSetupEmployerFormData.strContactCountry;
                }
                else
                {
                    objBLLMessage = new clsBLLMessage();
                    objBLLMessage.MessageDescription = "A primary contact address country has not been specified.";
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Warning;
                    rlsBLLError.Add(objBLLMessage);
                    bReturn = false;
                }

                // The address is attached even if some of its fields were rejected above.
                objPrimaryContactInfo.Address = objPrimaryContactAddType;

                if (vobjNESTSetupEmployerFormData.strContactEmailAddress != "")
                {
                    objPrimaryContactInfo.EmailAddress = vobjNESTSetupEmployerFormData.strContactEmailAddress;
                }
                else
                {
                    objBLLMessage = new clsBLLMessage();
                    objBLLMessage.MessageDescription = "A primary email address has not been specified.";
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                    rlsBLLError.Add(objBLLMessage);
                    bReturn = false;
                }

                if (vobjNESTSetupEmployerFormData.strContactPhone != "")
                {
                    objPrimaryContactInfo.PhoneNumber = vobjNESTSetupEmployerFormData.strContactPhone;
                }
                else
                {
                    objBLLMessage = new clsBLLMessage();
                    objBLLMessage.MessageDescription = "A primary contact telephone number has not been specified.";
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                    rlsBLLError.Add(objBLLMessage);
                    bReturn = false;
                }

                robjNewEmployer.PrimaryContactInfo = objPrimaryContactInfo;

                //Create grp XML
                if (vobjNESTSetupEmployerFormData.strGroupName != "")
                {
                    objGroupInfo.GroupName = vobjNESTSetupEmployerFormData.strGroupName;
                }
                else
                {
                    objBLLMessage = new clsBLLMessage();
                    objBLLMessage.MessageDescription = "A group name has not been specified.";
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                    rlsBLLError.Add(objBLLMessage);
                    bReturn = false;
                }

                // Legal minimum contributions map to level BA and anything else to EN.
                // CreateNewPension later turns the level into the stored employee and employer
                // percentages.
                if (vobjNESTSetupEmployerFormData.blnLegalMinimumConts)
                {
                    objGroupInfoCRD.ContributionLevel = ContributionLevelType.BA;
                }
                else
                {
                    objGroupInfoCRD.ContributionLevel = ContributionLevelType.EN;
                }

                // Only the exact codes QE, T1, T2 and T3 are mapped. Any other non-empty text
                // leaves EarningBasis at its default, with no message.
                if (vobjNESTSetupEmployerFormData.strEarningBasis != "")
                {
                    //Grp - CRD
                    if (vobjNESTSetupEmployerFormData.strEarningBasis == "QE")
                    {
                        objGroupInfoCRD.EarningBasis = EarningBasisType.QE;
                    }
                    else if (vobjNESTSetupEmployerFormData.strEarningBasis == "T1")
                    {
                        objGroupInfoCRD.EarningBasis = EarningBasisType.T1;
                    }
                    else if (vobjNESTSetupEmployerFormData.strEarningBasis == "T2")
                    {
                        objGroupInfoCRD.EarningBasis = EarningBasisType.T2;
                    }
                    else if (vobjNESTSetupEmployerFormData.strEarningBasis == "T3")
                    {
                        objGroupInfoCRD.EarningBasis = EarningBasisType.T3;
                    }

                }
                else
                {
                    objBLLMessage = new clsBLLMessage();
                    objBLLMessage.MessageDescription = "A earnings basis has not been specified.";
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                    rlsBLLError.Add(objBLLMessage);
                    bReturn = false;
                }

                // The contribution details are attached to the group whatever the earnings basis
                // check found.
                objGroupInfo.ContributionDetails = objGroupInfoCRD;

                // Each branch sets three related values: the NEST frequency sent in the request,
                // the local pay frequency key looked up by description, and the payroll enum used
                // for the period search. Weekly and Tax Weekly both use the weekly pay frequency.
                // Tax Monthly and any unmatched text, for example "Annual", end up monthly.
                if (vobjNESTSetupEmployerFormData.strPaymentFrequency != "")
                {
                    if (vobjNESTSetupEmployerFormData.strPaymentFrequency == "Weekly")
                    {
                        objGroupInfo.Frequency = FrequencyType.Weekly;
                        // The key found by description is passed by ref again to GetPKFromEnum
                        // after the early-return check, which works from the enum set here.
                        objLUPayFrequency.GetPayFrequencyPKFromDescription("Weekly", ref lngPKPayFrequency);
                        enmPayFrequency = PayFrequency.PayFrequencyWeekly;
                    }
                    else if (vobjNESTSetupEmployerFormData.strPaymentFrequency == "Tax Weekly")
                    {
                        objGroupInfo.Frequency = FrequencyType.TaxWeekly;
                        objLUPayFrequency.GetPayFrequencyPKFromDescription("Weekly", ref lngPKPayFrequency);
                        enmPayFrequency = PayFrequency.PayFrequencyWeekly;
                    }
                    else if (vobjNESTSetupEmployerFormData.strPaymentFrequency == "Fortnightly")
                    {
                        objGroupInfo.Frequency = FrequencyType.Fortnightly;
                        objLUPayFrequency.GetPayFrequencyPKFromDescription("2-weekly", ref lngPKPayFrequency);
                        enmPayFrequency = PayFrequency.PayFrequency2Weekly;
                    }
                    else if (vobjNESTSetupEmployerFormData.strPaymentFrequency == "Four Weekly")
                    {
                        objGroupInfo.Frequency = FrequencyType.FourWeekly;
                        objLUPayFrequency.GetPayFrequencyPKFromDescription("4-weekly", ref lngPKPayFrequency);
                        enmPayFrequency = PayFrequency.PayFrequency4Weekly;
                    }
                    else if (vobjNESTSetupEmployerFormData.strPaymentFrequency == "Tax Monthly")
                    {
                        objGroupInfo.Frequency = FrequencyType.TaxMonthly;
                        objLUPayFrequency.GetPayFrequencyPKFromDescription("Monthly", ref lngPKPayFrequency);
                        enmPayFrequency = PayFrequency.PayFrequencyMonthly;
                    }
                    else
                    {
                        objGroupInfo.Frequency = FrequencyType.Monthly;
                        objLUPayFrequency.GetPayFrequencyPKFromDescription("Monthly", ref lngPKPayFrequency);
                        enmPayFrequency = PayFrequency.PayFrequencyMonthly;
                    }
                }
                else
                {
                    objBLLMessage = new clsBLLMessage();
                    objBLLMessage.MessageDescription = "A payment frequency has not been specified.";
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                    rlsBLLError.Add(objBLLMessage);
                    bReturn = false;
                }

                // A missing company row has already set the result false, so this returns false
                // before any pay period work that needs the company. GroupInfo is left unset in
                // that case.
                if (drCompany == null)
                {
                    return bReturn;
                }

                // The company's tax-period alignment flag selects the PRP definition used by each
                // reference period lookup below.
                objCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(ref lngenmPRPDefinition, drCompany.blnPRPalignedToTaxperiod);
                // The starting period number is the tax week or month that contains today's date
                // under the chosen frequency.
                objPay.GetTaxWMFromPayslipDate(DateTime.Now, enmPayFrequency, ref intPaySlipCountSelected);

                // The enum is turned back into a key and then into a description, which is the
                // frequency text GetPayslipDateFromPayPeriod receives. A failed lookup sets the
                // result false, but the period search still runs with whatever description was
                // found.
                if (objLUPayFrequency.GetPKFromEnum(ref lngPKPayFrequency, enmPayFrequency))
                {
                    if (!objLUPayFrequency.GetDescriptionFromPK(ref strPaySlipFrequency, lngPKPayFrequency))
                    {
                        bReturn = false;
                    }
                }
                else
                {
                    bReturn = false;
                }

                // The period number is turned into a payslip date, and from that date the start
                // and end of its pay reference period are worked out for this company.
                objPay.GetPayslipDateFromPayPeriod(strPaySlipFrequency, intPaySlipCountSelected, vobjNESTSetupEmployerFormData.lngPKCompany, ref dtmPayslipDate);
                // The -1 and the company key are passed unchanged on every call, so only the
                // period number and payslip date differ between lookups.
                objclsPensionFund.GetPayReferencePeriod(dtmPayslipDate, ref dtmFirstDayInFirstPaySlipPeriodForWMSelected, ref dtmLastDayInFirstPaySlipPeriodForWMSelected, lngPKPayFrequency, intPaySlipCountSelected, -1, lngenmPRPDefinition, enmPayPeriodPRPType, drCompany.lngPKCompany);

                // Because && binds tighter than ||, the period number keeps rising while the
                // period ends before today, or while it ends on the last day of a month shorter
                // than 31 days. For example, a future end on the 30th of a 30-day month or the
                // 28th of February moves on a period, while a future end on the 31st or the 15th
                // stops the loop. The first period accepted gives the EPED.
                while (dtmLastDayInFirstPaySlipPeriodForWMSelected < DateTime.Now.Date ||
                    dtmLastDayInFirstPaySlipPeriodForWMSelected.Day == DateTime.DaysInMonth(dtmLastDayInFirstPaySlipPeriodForWMSelected.Year, dtmLastDayInFirstPaySlipPeriodForWMSelected.Month) && dtmLastDayInFirstPaySlipPeriodForWMSelected.Day < 31)
                {
                    // Each pass tries the next period number and recomputes both the payslip date
                    // and the reference period bounds that the loop condition tests.
                    intPaySlipCountSelected++;
                    objPay.GetPayslipDateFromPayPeriod(strPaySlipFrequency, intPaySlipCountSelected, vobjNESTSetupEmployerFormData.lngPKCompany, ref dtmPayslipDate);
                    objclsPensionFund.GetPayReferencePeriod(dtmPayslipDate, ref dtmFirstDayInFirstPaySlipPeriodForWMSelected, ref dtmLastDayInFirstPaySlipPeriodForWMSelected, lngPKPayFrequency, intPaySlipCountSelected, -1, lngenmPRPDefinition, enmPayPeriodPRPType, drCompany.lngPKCompany);
                }

                // Fortnightly, four-weekly and monthly groups, plus a Frequency still at the
                // enum's zero value, send the calculated period end; any other frequency sends
                // none.
                if (objGroupInfo.Frequency == 0 || 
                    objGroupInfo.Frequency == FrequencyType.Fortnightly ||
                    objGroupInfo.Frequency == FrequencyType.FourWeekly ||
                    objGroupInfo.Frequency == FrequencyType.Monthly)
                {
                    objGroupInfo.EPED = dtmLastDayInFirstPaySlipPeriodForWMSelected;
                    // XmlSerializer writes an optional value only when its matching Specified flag
                    // is true, which is why each optional value here is paired with one.
                    objGroupInfo.EPEDSpecified = true;
                }
                else
                {
                    objGroupInfo.EPEDSpecified = false;
                }

                // The relative basis sends the number of days after the period end. The
                // specific-day basis sends a day of month plus whether it falls on or after the
                // period end. Any other due basis leaves DueDateBasisSpecified false, so no due
                // date basis is written.
                if (vobjNESTSetupEmployerFormData.enmPaymentDueDateBasis ==
                    clsNESTSetupNewEmployerFormData.enmPaymentDueBasis.PRPRelativePostInvoice)
                {
                    objGroupInfo.DueDateBasis = DueDateBasisType.R;
                    objGroupInfo.DueDateBasisSpecified = true;
                    // The day counts are sent as text, so 10 days becomes "10"; the day of month
                    // below is converted the same way.
                    objGroupInfo.RelativeDaysAfterEPED = vobjNESTSetupEmployerFormData.intDaysAfterEndOfPeriod.ToString();
                }
                else if (vobjNESTSetupEmployerFormData.enmPaymentDueDateBasis ==
                    clsNESTSetupNewEmployerFormData.enmPaymentDueBasis.SpecificDayOfMonth)
                {
                    objGroupInfo.DueDateBasis = DueDateBasisType.S;
                    objGroupInfo.DueDateBasisSpecified = true;
                    objGroupInfo.SpecificDayType = vobjNESTSetupEmployerFormData.intDayOfMonth.ToString();

                    if (vobjNESTSetupEmployerFormData.blnOnPRPEnd)
                    {
                        objGroupInfo.SpecificDayEPEDOrAfter = SpecificDayEPEDOrAfterType.O;
                        objGroupInfo.SpecificDayEPEDOrAfterSpecified = true;
                    }
                    else
                    {
                        objGroupInfo.SpecificDayEPEDOrAfter = SpecificDayEPEDOrAfterType.A;
                        objGroupInfo.SpecificDayEPEDOrAfterSpecified = true;
                    }
                }

                // GroupInfo is only attached after the company checks, so any request that reaches
                // submission carries the GroupInfo that CreateNewPension reads.
                robjNewEmployer.GroupInfo = objGroupInfo;
            }
            catch (Exception eX)
            {
                throw eX;
            }

            return bReturn;
        }

        /// <summary>
        /// Submits set up new employer request to NEST
        /// </summary>
        /// <param name="vobjSetupNewEmployerRequest"></param>
        /// <param name="vlngPKCompany"></param>
        /// <param name="vstrAuthEncString"></param>
        /// <param name="rlngAcknowledgementId"></param>
        /// <param name="rlsBLLError"></param>
        /// <param name="vblnSupressResponseTime"></param>
        /// <returns></returns>
        private bool SubmitXML(SetUpNewEmployerRequest vobjSetupNewEmployerRequest, int vlngPKCompany, string vstrAuthEncString, ref int rlngAcknowledgementId, ref List<clsBLLMessage> rlsBLLError, bool vblnSupressResponseTime)
        {
            bool bReturn = true;
            string strNESTURL = "";
            // Starts empty; CreateRequest is expected to fill it with the body that is written to
            // the request stream.
            byte[] zipbytes = new byte[0];
            UTF8Encoding xmlUtf8 = new UTF8Encoding();
            string strNestStatus = "";
            object objUploadResponse = new object();
            string strXMLResponseContent = "";

            // Only read after being set from the X-ACKID header on the polling path.
            int intAcknowledgementId;
            DateTime dtmExpectedCompletionTime;
            int intNestTransactionID = 0;
            clsNestHelper.clsNestHelper objNestHelper = new clsNestHelper.clsNestHelper();
            int intCompanyPK = 0;
            // Always true here, so every completion-time check and wait uses the expected time
            // taken from the response.
            bool blnUseExpectedCompletionTimeFromResponse = true;
            string strNESTStatus = "";
            string strNestError = "";
            clsCompany objCompany = new clsCompany();

            try
            {
                // The company name is cached before anything can fail, so the status-code error
                // handler below can name the company.
                strCompanyName = objCompany.GetCompanyName(vlngPKCompany);
                // The URI lookup result stays as the return value only when the response header
                // matches none of SUCCESS, FAILED and acct_locked; every handled branch assigns
                // its own result.
                bReturn = objNestHelper.GetNESTURI(ref strNESTURL);
                // The endpoint path is appended to the base URI. The combined string is used both
                // as the serializer's default namespace and as the request address.
                strNESTURL += "setup-new-employer";

                StringWriter stringWriter = new StringWriter();
                XmlWriter xmlWriter = XmlWriter.Create(stringWriter);

                XmlSerializerNamespaces namespaces = new XmlSerializerNamespaces();
                // A second instance is created only to add the prefixes;
                // AddSetupNewEmployerNamespaces uses no instance state.
                clsNESTSetupNewEmployer clsNESTSetupNewEmployer = new clsNESTSetupNewEmployer();
                clsNESTSetupNewEmployer.AddSetupNewEmployerNamespaces(ref namespaces);

                XmlSerializer xmlSerializer = new XmlSerializer(typeof(SetUpNewEmployerRequest), strNESTURL);
                // The prefixes added above become xmlns declarations on the written root element.
                xmlSerializer.Serialize(xmlWriter, vobjSetupNewEmployerRequest, namespaces);

                // This request XML is kept and stored with the transaction in each response
                // branch.
                string xmlSerializedString = stringWriter.ToString();

                // CreateRequest receives the new request and the XML by ref and prepares them. The
                // body written below is whatever it leaves in zipbytes; if nothing is put there,
                // an empty body is sent.
                HttpWebRequest objRequest =
                    (HttpWebRequest)WebRequest.Create(strNESTURL);

                objNestHelper.CreateRequest("POST", strNESTURL, ref xmlSerializedString, ref objRequest, ref zipbytes, ref xmlUtf8, vstrAuthEncString);

                using (Stream stream = objRequest.GetRequestStream())
                {

                    stream.Write(zipbytes, 0, zipbytes.Length);
                }

                // GetResponse throws WebException for an error HTTP status such as 422, so those
                // cases land in the catch below. The using covers the whole if-else chain that
                // follows and disposes the response after it.
                using (HttpWebResponse objResponse =
                    (HttpWebResponse)objRequest.GetResponse())

                if (objResponse.Headers["X-NEST-STATUS"] == "SUCCESS")
                {
                    // Messages held for this acknowledgement ID from earlier attempts are cleared
                    // before the new transaction row is recorded as Successful.
                    objNestHelper.ClearPreviousErrorsByAckID(Convert.ToInt32(objResponse.Headers["X-ACKID"]), ref rlsBLLError);
                    objNestHelper.InsertNestTransaction(objResponse, vlngPKCompany, (int)GalneRen.Pensions.Enums.NESTSubmissionType.SetUpEmployer,
                      (int)GalneRen.Pensions.Enums.NESTSubmissionStatus.Successful, ref intNestTransactionID, intCompanyPK, 0, xmlSerializedString, ref rlsBLLError);



                    //Create scheme
                    if (CreateNewPension(Convert.ToInt32(objResponse.Headers["X-ACKID"]), vlngPKCompany, vobjSetupNewEmployerRequest, ref rlsBLLError))
                    {
                        // The acknowledgement ID is only handed back after the local AE group and
                        // pension fund rows exist. If CreateNewPension fails, the transaction row
                        // written above remains and the call returns false.
                        rlngAcknowledgementId = Convert.ToInt32(objResponse.Headers["X-ACKID"]);
                        // The expected completion time decides whether to wait and poll now. If it
                        // passes the one-minute check, the code waits, asks for the status, and
                        // checks the refreshed time once more before reading the result. Otherwise
                        // the caller is told the expected time and the call still counts as a
                        // success.
                        dtmExpectedCompletionTime = objNestHelper.GetExpectedCompletionTimeFromResponse(objResponse);
                        if (objNestHelper.IsDateTimeWithinOneMinute(dtmExpectedCompletionTime, blnUseExpectedCompletionTimeFromResponse))
                        {
                            objNestHelper.WaitTillExpectedCompletionTime(dtmExpectedCompletionTime, blnUseExpectedCompletionTimeFromResponse);
                            intAcknowledgementId = Convert.ToInt32(objResponse.Headers["X-ACKID"]);
                            // GetStatus refreshes the response content, the expected completion
                            // time and the transaction ID through its ref arguments; the result is
                            // only read if the refreshed time passes the same check.
                            objNestHelper.GetStatus(intAcknowledgementId, 4, ref rlsBLLError, ref strXMLResponseContent, ref dtmExpectedCompletionTime, ref intNestTransactionID, vstrAuthEncString);
                            if (objNestHelper.IsDateTimeWithinOneMinute(dtmExpectedCompletionTime, blnUseExpectedCompletionTimeFromResponse))
                            {
                                objNestHelper.WaitTillExpectedCompletionTime(dtmExpectedCompletionTime, blnUseExpectedCompletionTimeFromResponse);
                                XmlSerializer objXmlSerializer =
                                    new XmlSerializer(typeof(SetUpNewEmployerResponse));

                                // The response content is deserialized as a
                                // SetUpNewEmployerResponse and handed, with its status, to
                                // ProcessSetupNewEmployerResponse. That method updates the
                                // transaction and, on SUCCESS, stores the scheme reference.
                                if (objNestHelper.GetResponse(strXMLResponseContent, ref strXMLResponseContent, ref objUploadResponse, ref strNestStatus, vstrAuthEncString, objXmlSerializer, intNestTransactionID, ref strNestError, ref rlsBLLError))
                                {
                                    bReturn = ProcessSetupNewEmployerResponse(objUploadResponse, strNestStatus, intAcknowledgementId, intNestTransactionID, strNestError, ref rlsBLLError);
                                }
                                else
                                {
                                    bReturn = false;
                                }
                            }
                            else
                            {
                                // An unfinished result is not a failure. The call returns true
                                // and, unless suppressed, adds an Information message with the
                                // time in local dd/MM/yyyy and HH:mm form; a later
                                // PollSetupNewEmployer call can read the result.
                                bReturn = true;
                                if (!vblnSupressResponseTime)
                                {
                                    rlsBLLError.Add(new clsBLLMessage("Expected response time is " + dtmExpectedCompletionTime.ToLocalTime().ToString("dd/MM/yyyy") + " at " + dtmExpectedCompletionTime.ToLocalTime().ToString("HH:mm"), clsEnum.enmMessageType.Information));
                                }
                            }
                        }
                        else
                        {
                            // Same outcome when the first expected time fails the check, so no
                            // status request is made at all.
                            bReturn = true;
                            if (!vblnSupressResponseTime)
                            {
                                rlsBLLError.Add(new clsBLLMessage("Expected response time is " + dtmExpectedCompletionTime.ToLocalTime().ToString("dd/MM/yyyy") + " at " + dtmExpectedCompletionTime.ToLocalTime().ToString("HH:mm"), clsEnum.enmMessageType.Information));
                            }
                        }
                    }
                    else
                    {
                        // The pension rows could not be created, so no acknowledgement ID is
                        // returned to the caller.
                        bReturn = false;
                    }
                }
                else if (objResponse.Headers["X-NEST-STATUS"] == "FAILED")
                {
                    objNestHelper.InsertNestTransaction(objResponse, vlngPKCompany, (int)GalneRen.Pensions.Enums.NESTSubmissionType.SetUpEmployer,
                       (int)GalneRen.Pensions.Enums.NESTSubmissionStatus.Failed, ref intNestTransactionID, intCompanyPK, 0, xmlSerializedString, ref rlsBLLError);
                    // On FAILED the response body is decoded as a SetUpNewEmployerResponse, as
                    // the other caller passes, and the request XML is passed as the message text.
                    bReturn = ProcessSetupNewEmployerResponse(new XmlSerializer(typeof(SetUpNewEmployerResponse)).Deserialize(objResponse.GetResponseStream()), objResponse.Headers["X-NEST-STATUS"], Convert.ToInt32(objResponse.Headers["X-ACKID"]), intNestTransactionID, xmlSerializedString, ref rlsBLLError);
                }
                else if (objResponse.Headers["X-NEST-STATUS"] == "acct_locked")
                {
                    // A locked account is recorded under the AccountLocked submission type with
                    // status Failed and a zero company argument, then reported as an error. No
                    // pension rows are created.
                    objNestHelper.InsertNestTransaction(objResponse, vlngPKCompany, (int)GalneRen.Pensions.Enums.NESTSubmissionType.AccountLocked,
                        (int)GalneRen.Pensions.Enums.NESTSubmissionStatus.Failed, ref intNestTransactionID, 0, 0, xmlSerializedString, ref rlsBLLError);

                    bReturn = false;
                    rlsBLLError.Add(new clsBLLMessage("Account Locked - Please view NEST portal for further information.", clsEnum.enmMessageType.Error));
                }
            }
            catch (WebException objWebEx)
            {
                // WebExceptions are told apart by their message text. The exact 422 text sends the
                // error body to ProcessErrorXML, the connection-failure text gives a connectivity
                // message, and anything else goes through the status code handler.
                if (objWebEx.Message == "The remote server returned an error: (422) Unprocessable Entity.")
                {
                    objNestHelper.ProcessErrorXML(objWebEx, 2, vlngPKCompany, ref rlsBLLError);
                    bReturn = false;
                }
                else if (objWebEx.Message == "Unable to connect to the remote server")
                {
                    rlsBLLError.Add(new clsBLLMessage("Unable to connect to NEST. Please check your internet connection and firewall.", clsEnum.enmMessageType.Error));
                    bReturn = false;
                }
                else
                {
                    // The handler gets the cached company name and fills strNESTStatus. A
                    // transaction row is added only when the exception carries an HTTP response;
                    // failures with no response, such as a timeout, leave Response null and record
                    // nothing.
                    objNestHelper.HandleStatusCodeError(objWebEx, strCompanyName, ref strNESTStatus, ref rlsBLLError);
                    HttpWebResponse objStatusCodeResponse = objWebEx.Response as HttpWebResponse;
                    if (objStatusCodeResponse != null)
                    {
                        objNestHelper.InsertErrorWebExceptionNestTransaction((int)objStatusCodeResponse.StatusCode, vlngPKCompany, 3,
                            strNESTStatus, ref rlsBLLError);
                    }
                    bReturn = false;
                }
            }
            catch (Exception eX)
            {
                throw eX;
            }

            return bReturn;
        }

        /// <summary>
        /// Handles the response from NEST. This can either be a response from a set up new employer request or 
        /// from an individual employer poll.
        /// </summary>
        /// <param name="vobjUploadResponse"></param>
        /// <param name="vstrNestStatus"></param>
        /// <param name="vintAcknowledgementId"></param>
        /// <param name="vlngPKNestTransaction"></param>
        /// <param name="vstrXML"></param>
        /// <param name="rlsBLLError"></param>
        /// <returns></returns>
        internal bool ProcessSetupNewEmployerResponse(object vobjUploadResponse, string vstrNestStatus, int vintAcknowledgementId, int vlngPKNestTransaction, string vstrXML, ref List<clsBLLMessage> rlsBLLError)
        {
            bool bReturn = true;
            SetUpNewEmployerResponse objNestSetupNewEmployerResponse;
            int intPKPension = 0;
            string strNestReference = "";
            clsNestHelper.clsNestHelper objNestHelper = new clsNestHelper.clsNestHelper();
            clsPensionFund objPensionFund = new clsPensionFund();
            dstPensionFund.tblPensionFundDataTable dtPensionFund = new dstPensionFund.tblPensionFundDataTable();
            dstPensionFund.tblPensionFundRow drPensionFund;
            int intPKPensionFund = 0;

            try
            {
                // The acknowledgement ID is looked up in the stored NEST transactions. The key it
                // returns in intPKPension is the one updated below and passed to the error
                // handler.
                if (objNestHelper.SelectNestTransactionValues(vintAcknowledgementId, ref intPKPension, ref strNestReference))
                {
                    // A null passes this cast, and any object of another type throws
                    // InvalidCastException. Statuses other than SUCCESS, PARTIAL and FAILED change
                    // nothing and return true.
                    objNestSetupNewEmployerResponse = (SetUpNewEmployerResponse)vobjUploadResponse;

                    //Process SUCCESS
                    if (vstrNestStatus == "SUCCESS")
                    {
                        //Return of SUCCESS means the pension requires polling. Therefore, don't set the transaction to Successful.
                        objNestHelper.UpdateNestTransaction(intPKPension, (int)GalneRen.Pensions.Enums.NESTSubmissionStatus.Pending, clsDefaultColumnValues.dtm_DEFAULT_VALUE, true, vstrXML, ref rlsBLLError);
                        // Finds the pension fund row that CreateNewPension saved with the same
                        // acknowledgement ID. If none exists, the transaction is still set to
                        // Pending but no scheme reference is stored.
                        objPensionFund.GetRowsByAcknowledgementID(vintAcknowledgementId, ref dtPensionFund);
                        if (dtPensionFund.Rows.Count > 0)
                        {
                            drPensionFund = (dstPensionFund.tblPensionFundRow)dtPensionFund.Rows[0];
                            // The employer reference returned by NEST becomes the scheme
                            // reference, replacing the empty one CreateNewPension wrote.
                            drPensionFund.strSchemeRef = objNestSetupNewEmployerResponse.Success.NESTEmployerReferenceNumber;
                            drPensionFund.lngenmPensionSchemeStatus = (int)PensionSchemeStatus.InProgress;
                            objPensionFund.SaveRow(drPensionFund, ref intPKPensionFund, ref rlsBLLError);
                        }
                    }
                    else if (vstrNestStatus == "PARTIAL")
                    {
                        // The Partial status set here is overwritten by
                        // UpdateNestTransactionSetupNewEmployerError, which saves a status derived
                        // from the joined error text; the same happens to Failed below.
                        objNestHelper.UpdateNestTransaction(intPKPension, (int)GalneRen.Pensions.Enums.NESTSubmissionStatus.Partial, clsDefaultColumnValues.dtm_DEFAULT_VALUE, true, vstrXML, ref rlsBLLError);
                        bReturn = UpdateNestTransactionSetupNewEmployerError(intPKPension, objNestSetupNewEmployerResponse, ref rlsBLLError);
                    }
                    //Process FAILED
                    else if (vstrNestStatus == "FAILED")
                    {
                        objNestHelper.UpdateNestTransaction(intPKPension, (int)GalneRen.Pensions.Enums.NESTSubmissionStatus.Failed, clsDefaultColumnValues.dtm_DEFAULT_VALUE, true, vstrXML, ref rlsBLLError);
                        bReturn = UpdateNestTransactionSetupNewEmployerError(intPKPension, objNestSetupNewEmployerResponse, ref rlsBLLError);
                    }
                }
                else
                {
                    // An unknown acknowledgement ID stops here, before the response object is
                    // cast.
                    bReturn = false;
                    rlsBLLError.Add(new clsBLLMessage("Invalid Acknowledgement ID.", clsEnum.enmMessageType.Error));
                }
            }
            catch (Exception eX)
            {
                throw eX;
            }

            return bReturn;
        }

        /// <summary>
        /// Add namespaces to set up new employer
        /// </summary>
        /// <param name="rxsn"></param>
        /// <returns></returns>
        internal bool AddSetupNewEmployerNamespaces(ref XmlSerializerNamespaces rxsn)
        {
            // Each prefix becomes an xmlns declaration on the serialized request root. The method
            // always returns true, and any exception from Add goes to the caller.
            try
            {
                //Address
                rxsn.Add("epr", "http://www.ws.nestpensions.org.uk/ns/Address");
                //Contribution Rates
                rxsn.Add("cnr", "http://www.ws.nestpensions.org.uk/ns/ContributionRates");
                //Common Types
                rxsn.Add("com", "http://www.ws.nestpensions.org.uk/ns/CommonTypes");
                //Employer
                rxsn.Add("emp", "http://www.ws.nestpensions.org.uk/ns/Employer");
                //Set-Up-New-Employer Request
                rxsn.Add("epr", "http://www.ws.nestpensions.org.uk/ns/SetUpNewEmployerRequest");
                //Group
                rxsn.Add("grp", "http://www.ws.nestpensions.org.uk/ns/Group");
                //Person
                rxsn.Add("per", "http://www.ws.nestpensions.org.uk/ns/Person");
                //Primary Contact
                rxsn.Add("pmc", "http://www.ws.nestpensions.org.uk/ns/PrimaryContact");
                //Schedule
                rxsn.Add("sch", "http://www.ws.nestpensions.org.uk/ns/Schedule");
                //XML Schema Location
                rxsn.Add("xsischemaLocation", "http://www.ws.nestpensions.org.uk/ns/SetUpNewEmployerRequest SetUpNewEmployerRequest.xsd ");
                //XML Schema
                rxsn.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance");
            }
            catch (Exception eX)
            {
                throw eX;
            }

            return true;
        }

        /// <summary>
        /// Update set up new employer error codes
        /// </summary>
        /// <param name="vlngPKNestTransaction"></param>
        /// <param name="vobjNestSetupNewEmployerResponse"></param>
        /// <param name="rlsBLLError"></param>
        /// <returns></returns>
        internal bool UpdateNestTransactionSetupNewEmployerError(int vlngPKNestTransaction, SetUpNewEmployerResponse vobjNestSetupNewEmployerResponse, ref List<clsBLLMessage> rlsBLLError)
        {
            // The result set below decides the return value, so the true set here is never
            // returned once the transaction row is read.
            bool bReturn = true;
            clsNestTransaction objNestTransaction = new clsNestTransaction();
            dstNestTransaction.tblNestTransactionDataTable dtNestTransaction = new dstNestTransaction.tblNestTransactionDataTable();
            dstNestTransaction.tblNestTransactionRow drNestTransaction;
            int intPK = 0;
            string strErrorsMessage = "";
            int intSubmissionID = 0;
            bool blnFirstErrorMessage = true;
            clsNestHelper.clsNestHelper objNestHelper = new clsNestHelper.clsNestHelper();
            NESTSubmissionStatus enmStatus = 0;

            try
            {
                // Only the first row is used; a key with no transaction row makes Rows[0] throw.
                objNestTransaction.GetNestTransactionRow(vlngPKNestTransaction, ref dtNestTransaction);
                drNestTransaction = (dstNestTransaction.tblNestTransactionRow)dtNestTransaction.Rows[0];

                // Set false before the loop and never set true again, so every call that gets this
                // far returns false, whether or not the response holds messages.
                bReturn = false;
                // A null Messages array makes this loop throw; an empty one leaves the error text
                // empty before the status is derived from it.
                foreach (ErrorInfoType objMessageInformation in vobjNestSetupNewEmployerResponse.Messages)
                {
                    // Only the first Error of each message entry is recorded, and every submission
                    // error is created with submission ID 0.
                    objNestHelper.CreateSubmissionError(intSubmissionID, objMessageInformation.Error[0].ErrorCode, objMessageInformation.Error[0].ErrorMessage, ref rlsBLLError);
                    if (blnFirstErrorMessage)
                    {
                        strErrorsMessage = objMessageInformation.Error[0].ErrorMessage;
                        blnFirstErrorMessage = false;
                    }
                    else
                    {
                        strErrorsMessage += " : " + objMessageInformation.Error[0].ErrorMessage;
                    }

                    // A message is added on each pass with the text built so far. For errors A, B
                    // and C the list gets "A", then "A : B", then "A : B : C".
                    rlsBLLError.Add(new clsBLLMessage(strErrorsMessage, clsEnum.enmMessageType.Error));

                }
                // The final joined text decides the status saved on the row, replacing the status
                // the caller set just before.
                objNestHelper.GetStatusFromFailedMessage(strErrorsMessage, ref enmStatus);
                drNestTransaction.lngenmStatus = (int)enmStatus;
                drNestTransaction.strErrorMessage = strErrorsMessage;
                objNestTransaction.SaveRow(drNestTransaction, ref intPK, ref rlsBLLError);
            }
            catch (Exception eX)
            {
                throw eX;
            }

            return bReturn;
        }

        /// <summary>
        /// Perform the individual employer poll
        /// </summary>
        /// <param name="vintAcknowledgementId"></param>
        /// <param name="vstrAuthEncString"></param>
        /// <param name="vblnUseExpectedDate"></param>
        /// <param name="rlsBLLError"></param>
        /// <returns></returns>
        public bool PollSetupNewEmployer(int vintAcknowledgementId, string vstrAuthEncString, bool vblnUseExpectedDate, ref List<clsBLLMessage> rlsBLLError)
        {
            bool bReturn = true;
            int intNestTransactionID = 0;
            clsNestHelper.clsNestHelper objNestHelper = new clsNestHelper.clsNestHelper();
            DateTime dtmExpectedCompletionTime = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            string strXMLResponseContent = "";
            string strNESTStatus = "";
            object objUploadResponse = new object();
            string strNestError = "";


            try
            {

                // The stored expected completion time for the acknowledgement ID is read first;
                // with no matching transaction, the call ends with an error message and false.
                if (objNestHelper.SelectNestTransactionValues(vintAcknowledgementId, ref dtmExpectedCompletionTime))
                {
                    // vblnUseExpectedDate is passed to both the check and the wait, so the caller
                    // controls how the stored time is used.
                    if (objNestHelper.IsDateTimeWithinOneMinute(dtmExpectedCompletionTime, vblnUseExpectedDate))
                    {
                        objNestHelper.WaitTillExpectedCompletionTime(dtmExpectedCompletionTime, vblnUseExpectedDate);

                        // GetStatus refreshes the response content, the expected time and the
                        // transaction ID through its ref arguments.
                        objNestHelper.GetStatus(vintAcknowledgementId, 4, ref rlsBLLError, ref strXMLResponseContent, ref dtmExpectedCompletionTime, ref intNestTransactionID, vstrAuthEncString);
                        // Empty content ends the poll quietly: no message is added and the call
                        // returns true.
                        if (strXMLResponseContent != "")
                        {
                            if (objNestHelper.IsDateTimeWithinOneMinute(dtmExpectedCompletionTime, vblnUseExpectedDate))
                            {
                                objNestHelper.WaitTillExpectedCompletionTime(dtmExpectedCompletionTime, vblnUseExpectedDate);

                                XmlSerializer objXmlSerializer =
                                    new XmlSerializer(typeof(SetUpNewEmployerResponse));

                                // A failed response read returns false without touching the
                                // transaction; a successful one passes the decoded response on for
                                // the status update.
                                bReturn = objNestHelper.GetResponse(strXMLResponseContent, ref strXMLResponseContent, ref objUploadResponse, ref strNESTStatus, vstrAuthEncString, objXmlSerializer, intNestTransactionID, ref strNestError, ref rlsBLLError);
                                if (bReturn)
                                {
                                    bReturn = ProcessSetupNewEmployerResponse(objUploadResponse, strNESTStatus, vintAcknowledgementId, intNestTransactionID, strNestError, ref rlsBLLError);
                                }
                            }
                            else
                            {
                                // The poll worked but NEST is not done, so the call returns true
                                // with the refreshed expected time as an Information message.
                                // Unlike SubmitXML, there is no flag to suppress it.
                                bReturn = true;
                                rlsBLLError.Add(new clsBLLMessage("Expected response time is " + dtmExpectedCompletionTime.ToLocalTime().ToString("dd/MM/yyyy") + " at " + dtmExpectedCompletionTime.ToLocalTime().ToString("HH:mm"), clsEnum.enmMessageType.Information));
                            }
                        }
                    }
                    else
                    {
                        // The stored time failed the check, so no status request is sent and only
                        // the expected time is reported.
                        bReturn = true;
                        rlsBLLError.Add(new clsBLLMessage("Expected response time is " + dtmExpectedCompletionTime.ToLocalTime().ToString("dd/MM/yyyy") + " at " + dtmExpectedCompletionTime.ToLocalTime().ToString("HH:mm"), clsEnum.enmMessageType.Information));
                    }
                }
                else
                {
                    bReturn = false;
                    rlsBLLError.Add(new clsBLLMessage("Invalid Acknowledgement ID.", clsEnum.enmMessageType.Error));
                }
            }
            catch (Exception eX)
            {
                throw eX;
            }
            return bReturn;
        }

        /// <summary>
        /// Gets the single letter code of number of workers from a long number of workers string
        /// </summary>
        /// <param name="strNumberOfWorkers"></param>
        /// <param name="strNumberOfWorkersLetter"></param>
        /// <returns></returns>
        private bool GetNumberOfWorkersLetterFromString(string strNumberOfWorkers, ref string strNumberOfWorkersLetter)
        {
            // Matches the exact band texts only, case and spacing included; for example "50 to
            // 249" gives "C". Any other value, including null, leaves the ref string as the caller
            // passed it, and the method returns true either way.
            switch (strNumberOfWorkers)
            {
                case "1 to 4":
                    strNumberOfWorkersLetter = "A";
                    break;
                case "5 to 49":
                    strNumberOfWorkersLetter = "B";
                    break;
                case "50 to 249":
                    strNumberOfWorkersLetter = "C";
                    break;
                case "250 to 499":
                    strNumberOfWorkersLetter = "D";
                    break;
                case "500 to 999":
                    strNumberOfWorkersLetter = "E";
                    break;
                case "1000 to 4999":
                    strNumberOfWorkersLetter = "F";
                    break;
                case "5000 and above":
                    strNumberOfWorkersLetter = "G";
                    break;
            }

            return true;
        }

        /// <summary>
        /// Creates the AE group and pension fund for the new employer and updates the company
        /// </summary>
        /// <param name="vlngAcknowledementID"></param>
        /// <param name="vlngPKCompany"></param>
        /// <param name="vobjSetupNewEmployerRequest"></param>
        /// <param name="rlsBLLError"></param>
        /// <returns></returns>
        internal bool CreateNewPension(int vlngAcknowledementID, int vlngPKCompany, SetUpNewEmployerRequest vobjSetupNewEmployerRequest, ref List<clsBLLMessage> rlsBLLError)
        {
            bool bReturn = true;
            clsPensionFund objPensionFund = new clsPensionFund();
            dstPensionFund.tblPensionFundDataTable dtPensionFund = new dstPensionFund.tblPensionFundDataTable();
            dstPensionFund.tblPensionFundRow drPensionFund;
            int intPK = 0;
            clsGeneralLedger objGeneralLedger = new clsGeneralLedger();
            dstGeneralLedger.tblGeneralLedgerDataTable dtGeneralLedger = new dstGeneralLedger.tblGeneralLedgerDataTable();
            dstGeneralLedger.tblGeneralLedgerRow drGeneralLedger;
            int intGeneralLedgerPK = -1;
            clsPaymentSource objPaymentSource = new clsPaymentSource();
            dstPaymentSource.tblPaymentSourceDataTable dtPaymentSource = new dstPaymentSource.tblPaymentSourceDataTable();
            dstPaymentSource.tblPaymentSourceRow drPaymentSource;
            int intPaymentSourcePK = -1;
            clsBeneficiary objBeneficiary = new clsBeneficiary();
            dstBeneficiary.tblBeneficiaryDataTable dtBeneficiary = new dstBeneficiary.tblBeneficiaryDataTable();
            dstBeneficiary.tblBeneficiaryRow drBeneficiary;
            int intBeneficiaryPK = -1;
            clsAEGroup objAEGroup = new clsAEGroup();
            dstAEGroup.tblAEGroupDataTable dtAEGroup = new dstAEGroup.tblAEGroupDataTable();
            dstAEGroup.tblAEGroupRow drAEGroup;
            int intAEGroupPK = -1;
            double dblEeContribution = 0;
            double dblErContribution = 0;
            clsCompany objCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();

            try
            {
                // The first ledger row from GetNoneByFKCompany is linked to the pension fund; with
                // none found, the key stays -1. The payment source lookup below follows the same
                // rule.
                objGeneralLedger.GetNoneByFKCompany(vlngPKCompany, ref dtGeneralLedger);
                if (dtGeneralLedger.Rows.Count > 0)
                {
                    drGeneralLedger = (dstGeneralLedger.tblGeneralLedgerRow)dtGeneralLedger.Rows[0];
                    intGeneralLedgerPK = drGeneralLedger.lngPKGeneralLedger;
                }
                else
                {
                    intGeneralLedgerPK = -1;
                }

                objPaymentSource.GetNoneByFKCompany(vlngPKCompany, ref dtPaymentSource);
                if (dtPaymentSource.Rows.Count > 0)
                {
                    drPaymentSource = (dstPaymentSource.tblPaymentSourceRow)dtPaymentSource.Rows[0];
                    intPaymentSourcePK = drPaymentSource.lngPKPaymentSource;
                }
                else
                {
                    intPaymentSourcePK = -1;
                }

                // The beneficiary is found by the exact name "Nest"; -1 is stored when it is not
                // found.
                objBeneficiary.GetBeneficiaryByBeneficiary("Nest", ref dtBeneficiary);
                if (dtBeneficiary.Rows.Count > 0)
                {
                    drBeneficiary = (dstBeneficiary.tblBeneficiaryRow)dtBeneficiary.Rows[0];
                    intBeneficiaryPK = drBeneficiary.lngPKBeneficiary;
                }
                else
                {
                    intBeneficiaryPK = -1;
                }

                // A fresh row from a local table is filled and handed to SaveRow, which returns
                // the new group key through intAEGroupPK.
                drAEGroup = (dstAEGroup.tblAEGroupRow)dtAEGroup.NewRow();
                drAEGroup.strAEGroup = vobjSetupNewEmployerRequest.GroupInfo.GroupName;
                drAEGroup.lngFKCompany = vlngPKCompany;

                // The group save result is kept as the return value even though the pension fund
                // is still created when the save fails; only later failures overwrite it. After a
                // failed group save, the pension fund is linked to whatever key SaveRow left in
                // intAEGroupPK, starting from -1.
                bReturn = objAEGroup.SaveRow(drAEGroup, ref intAEGroupPK, ref rlsBLLError);

                drPensionFund = (dstPensionFund.tblPensionFundRow)dtPensionFund.NewRow();
                // The acknowledgement ID links this row to the NEST transaction;
                // ProcessSetupNewEmployerResponse finds the row by it on SUCCESS.
                drPensionFund.lngAcknowledgementId = vlngAcknowledementID;
                drPensionFund.lngFKCompany = vlngPKCompany;
                // The pension fund takes the organisation name sent to NEST, so commas from the
                // company name appear as underscores.
                drPensionFund.strPensionFundName = vobjSetupNewEmployerRequest.EmployerBasicBusinessInfo.OrganizationName;
                drPensionFund.lngFKAEGroup = intAEGroupPK;
                drPensionFund.lngFKBeneficiary = intBeneficiaryPK;
                drPensionFund.lngFKGeneralLedger = intGeneralLedgerPK;
                drPensionFund.lngFKPaymentSource = intPaymentSourcePK;

                // The contribution level chosen in CreateXML sets the stored employee and employer
                // percentages; a level outside BA, EN and CU leaves both at 0.
                GetPensionContributionLevels(vobjSetupNewEmployerRequest.GroupInfo.ContributionDetails.ContributionLevel, ref dblEeContribution, ref dblErContribution);
                drPensionFund.dblEePercentage = dblEeContribution;
                drPensionFund.dblErPercentage = dblErContribution;

                // Creation and modification dates both take the current local time.
                drPensionFund.dtmCreationDate = DateTime.Now;
                drPensionFund.dtmModificationDate = DateTime.Now;
                drPensionFund.lngAEPensionType = 1;
                drPensionFund.blnDefaultAEPension = true;
                drPensionFund.blnUsePensionProviderAPI = true;
                // The scheme is marked in progress, and its reference is left empty until a
                // SUCCESS response supplies the NEST employer reference.
                drPensionFund.lngenmPensionSchemeStatus = (int)PensionSchemeStatus.InProgress;
                // The acknowledgement ID is stored a second time as the scheme set-up submission
                // ID.
                drPensionFund.lngFKSchemeSetupSubmissionID = vlngAcknowledementID;
                drPensionFund.strSchemeRef = "";
                drPensionFund.blnNetPayArrangement = false;

                // A qualifying-earnings basis turns on the QE pensionable pay definition and the
                // between-lower-and-upper limits for both employee and employer; any other
                // earnings basis marks the scheme self-certified instead.
                if (vobjSetupNewEmployerRequest.GroupInfo.ContributionDetails.EarningBasis == EarningBasisType.QE)
                {
                    drPensionFund.blnUseQEDefinitionForPensionablePay = true;
                    drPensionFund.blnEmployeeCalcBetweenAELowerAndUpper = true;
                    drPensionFund.blnErCalcBetweenAELowerAndUpper = true;
                }
                else
                {
                    drPensionFund.blnSelfCertified = true;
                }

                if (objPensionFund.SaveRow(drPensionFund, ref intPK, ref rlsBLLError))
                {
                    // The company row is read again by key; a missing row makes Rows[0] throw.
                    objCompany.GetCompanyRow(vlngPKCompany, ref dtCompany);
                    dstCompany.tblCompanyRow drCompany =
                        (dstCompany.tblCompanyRow)dtCompany.Rows[0];

                    // The staging date sent to NEST becomes the company's duty start.
                    drCompany.dtmDutyStart = vobjSetupNewEmployerRequest.EmployerBasicBusinessInfo.StagingDate;

                    //Payroll frequency is tax monthly or tax weekly - aligned to tax month/week
                    if (vobjSetupNewEmployerRequest.GroupInfo.Frequency == FrequencyType.TaxMonthly ||
                        vobjSetupNewEmployerRequest.GroupInfo.Frequency == FrequencyType.TaxWeekly)
                    {
                        // Tax Monthly and Tax Weekly groups mark the pay reference period as
                        // aligned to the tax period, and all other frequencies clear the flag.
                        // CreateXML reads this flag on the next submission to choose the PRP
                        // definition.
                        drCompany.blnPRPalignedToTaxperiod = true;
                    }
                    else
                    {
                        drCompany.blnPRPalignedToTaxperiod = false;
                    }

                    if (!objCompany.SaveRow(drCompany, ref intPK, ref rlsBLLError))
                    {
                        // A failed company save returns false with a message, though the AE group
                        // and pension fund rows are already saved.
                        bReturn = false;
                        rlsBLLError.Add(new clsBLLMessage("Failed to Update Company", clsEnum.enmMessageType.Error));
                    }
                }
                else
                {
                    // The pension fund was not saved, so the company row is left as it was; the AE
                    // group saved above remains.
                    bReturn = false;
                    rlsBLLError.Add(new clsBLLMessage("Failed to Create Pension", clsEnum.enmMessageType.Error));
                }
            }
            catch (Exception eX)
            {
                throw eX;
            }

            return bReturn;
        }

        /// <summary>
        /// Gets the employee and employer contribution rates for a contribution level
        /// </summary>
        /// <param name="objContributionLevel"></param>
        /// <param name="rdblEE"></param>
        /// <param name="rdblER"></param>
        /// <returns></returns>
        private bool GetPensionContributionLevels(ContributionLevelType objContributionLevel, ref double rdblEE, ref double rdblER)
        {
            bool bReturn = true;
            GalneRen.Pensions.Functions.clsPension objPension =
                new GalneRen.Pensions.Functions.clsPension();

            try
            {
                // BA and CU use the rates in force today, while EN uses the rates at the
                // AEPhasingDates phase 3 start; every branch asks for the Employee operation.
                // Other levels leave the ref values untouched, and the method always returns true.
                if (objContributionLevel == ContributionLevelType.BA)
                {
                    objPension.GetContributionRates(DateTime.Now,
                        PensionCalculationOperation.Employee,
                        ref rdblEE, ref rdblER);
                }
                else if (objContributionLevel == ContributionLevelType.EN)
                {
                    objPension.GetContributionRates(AEPhasingDates.dtmPhase3Start,
                        PensionCalculationOperation.Employee,
                        ref rdblEE, ref rdblER);
                }
                else if (objContributionLevel == ContributionLevelType.CU)
                {
                    objPension.GetContributionRates(DateTime.Now,
                           PensionCalculationOperation.Employee,
                           ref rdblEE, ref rdblER);
                }
            }
            catch (Exception eX)
            {
                throw eX;
            }

            return bReturn;
        }

        /// <summary>
        /// Gets the employee and employer contribution rates for a contribution level
        /// </summary>
        /// <param name="objContributionLevel"></param>
        /// <param name="rdblEE"></param>
        /// <param name="rdblER"></param>
        /// <returns></returns>
        private bool GetPensionContributionLevelsFromXML(ContributionLevelType objContributionLevel, ref double rdblEE, ref double rdblER)
        {
            bool bReturn = true;
            GalneRen.Pensions.Functions.clsPension objPension =
                new GalneRen.Pensions.Functions.clsPension();

            try
            {
                // Gives the same results as GetPensionContributionLevels for every level, through
                // the same three date choices and the same Employee operation.
                if (objContributionLevel == ContributionLevelType.BA)
                {
                    objPension.GetContributionRates(DateTime.Now,
                        PensionCalculationOperation.Employee,
                        ref rdblEE, ref rdblER);
                }
                else if (objContributionLevel == ContributionLevelType.EN)
                {
                    objPension.GetContributionRates(AEPhasingDates.dtmPhase3Start,
                        PensionCalculationOperation.Employee,
                        ref rdblEE, ref rdblER);
                }
                else if (objContributionLevel == ContributionLevelType.CU)
                {
                    objPension.GetContributionRates(DateTime.Now,
                           PensionCalculationOperation.Employee,
                           ref rdblEE, ref rdblER);
                }
            }
            catch (Exception eX)
            {
                throw eX;
            }

            return bReturn;
        }

    }

}
