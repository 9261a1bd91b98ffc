/*
 * Handles the payroll's exchange with the pension web service. It picks the service base address
 * from configuration, builds authenticated HTTP requests that carry provider headers, polls status
 * and result addresses, and deserializes XML replies. Each response is recorded as a NEST
 * transaction row, found by the acknowledgement id read from a response header. Employee and pay
 * link rows tie records to that transaction, and submission-error rows hang off those links. Sent
 * and received XML is archived through the audit class, and the archive file name is stored on the
 * transaction row. Problems are reported through a business-message list that callers pass by
 * reference, while most methods return a success flag and rethrow unexpected exceptions.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Net;
using System.Security.Cryptography.X509Certificates;
using System.Text;
using System.Xml;
using System.Xml.Serialization;
using Newtonsoft.Json.Linq;
using Newtonsoft.Json.Schema;
using BRASAVEL;
using DORVAVO.Datasets.Standard;
using NorteTor.NEST.NESTErrorResponse;
using NorteTor.NEST.NESTEnrolWorkersRequest;
using NorteTor.NEST.NESTRetrieveCurrentSetupDetailsResponse;
using NorteTor.NEST.NestUpdateContributionsRequest;
using GalneRen.Generic;
using GalneRen.Generic.Constants;
using GalneRen.Pensions.Constants;
using GalneRen.Pensions.Enums;
using GalneRen.Payroll.Enums;
using GalneRen.Pensions.EnumConversion;
using static GalneRen.Generic.Constants.clsDefaultColumnValues;
using GalneRen.Payroll;
using GalneRen.Generic.Enums;
using GalneRen.Pension.Validate;
using DORVAVO;
using static DORVAVO.Datasets.Standard.dstCompany;
using GalneRen.AutoEnrolment.Enums;
using static DORVAVO.Datasets.Standard.dstAEGroup;
using PayFrequency = GalneRen.Payroll.Enums.PayFrequency;
using FrequencyType = NorteTor.NEST.NESTRetrieveSchedulesResponse.FrequencyType;
using clsEnum = BRASAVEL.clsEnum;
using ErrorInfoType = NorteTor.NEST.NESTRetrieveSchedulesResponse.ErrorInfoType;
using NESTSubmissionStatus = GalneRen.Pensions.Enums.NESTSubmissionStatus;
using clsAudit = GalneRen.Payroll.clsAudit;
using clsDefaultColumnValues = GalneRen.Generic.Constants.clsDefaultColumnValues;
using clsEnumConversion = GalneRen.Pensions.EnumConversion.clsEnumConversion;

namespace NorteTor.NEST.clsNestHelper
{
    /// <summary>
    /// The class holds no fields, so each method creates its own data-access objects and reads or
    /// writes database rows directly. A caller can create a fresh instance for each use without
    /// losing anything.
    /// </summary>
    internal class clsNestHelper
    {
        #region "Constructors"
        /// <summary>
        /// Does no setup, because every piece of state these methods use lives in the database rows
        /// they load and save.
        /// </summary>
        internal clsNestHelper()
        {
        }
        #endregion

        #region "OutputDebugXML"  
        /// <summary>
        /// Writes the given XML to a time-stamped file, but only when a development message folder
        /// exists under the current working directory; otherwise the call does nothing. The folder
        /// that is checked and the folder written to differ: the file goes into a DEBUG subfolder.
        /// The file name carries the current time to the second in
        /// day-month-year_hour-minute-second form.
        /// </summary>
        internal static void OutputDebugXML(string strXML)
        {
            if (Directory.Exists(Directory.GetCurrentDirectory() + "\\TALMEVIK DEV MSG"))
            {
                // The save routine takes a list of lines, so the whole XML document goes in as a
                // single entry.
                List<string> lstString = new List<string>();
                lstString.Add(strXML);
                // Messages produced by the save are collected here and are not passed back to the
                // caller.
                List<clsMessage> lstMSg = new List<clsMessage>();
                // Both paths come from the process working directory, so the check and the output
                // location move when the application starts from another folder.
                GalneRen.Generic.clsIO.SaveTextFile(Directory.GetCurrentDirectory() + "\\DEBUG", "NEST_DEBUG_" + DateTime.Now.ToString("dd-MM-yyyy_HH-mm-ss"), GalneRen.Generic.Enums.FileExtension.XML, lstString, ref lstMSg);
            }
        }
        #endregion

        #region "GetNESTURI"

        /// <summary>
        /// Reads configuration row 1 and sets the base address for the employer endpoints from its
        /// feature-set value: 1 selects the first address, and any other value selects the second.
        /// When the configuration row is not found, the caller's string is left as passed and the
        /// method still returns true.
        /// </summary>
        internal bool GetNESTURI(ref string rstrNESTURI)
        {
            bool blnGetNESTURI = true;
            clsConfiguration clsConfiguration = new clsConfiguration();
            DORVAVO.Datasets.Standard.dstConfiguration.tblConfigurationDataTable dttRow = new DORVAVO.Datasets.Standard.dstConfiguration.tblConfigurationDataTable();
            try
            {
                // The configuration key 1 is fixed, and the first row of the table is read only
                // when the lookup reports success.
                if (clsConfiguration.GetConfigurationRow(1, ref dttRow))
                {
                    DORVAVO.Datasets.Standard.dstConfiguration.tblConfigurationRow configurationrow = (DORVAVO.Datasets.Standard.dstConfiguration.tblConfigurationRow)dttRow.Rows[0];
                    if (configurationrow.lngEnumFeatureSet == 1)
                    {
                        rstrNESTURI = @"https://netews.nestpensions.org.uk/psp-webservices/employer/v1/";

                    }
                    else
                    {
                        rstrNESTURI = @"https://ws.nestpensions.org.uk/psp-webservices/employer/v1/";

                    }
                }
            }
            catch (Exception ex)
            {

                throw ex;
            }


            return blnGetNESTURI;
        }
        #endregion

        #region "GetExpectedCompletionTimeFromResponse"
        /// <summary>
        /// Parses the expected-turnaround header (X-EXP-TAT) as a date in the current culture. When
        /// the header is missing or not a date, the default column date is returned instead.
        /// UpdateNestTransaction stores only values later than that default, so a missing header
        /// leaves the earlier expected time in place.
        /// </summary>
        public DateTime GetExpectedCompletionTimeFromResponse(HttpWebResponse objResponse)
        {
            DateTime dtmExpectedCompletionTime;
            if (DateTime.TryParse(objResponse.Headers["X-EXP-TAT"], out dtmExpectedCompletionTime) == true)
            {

                dtmExpectedCompletionTime = Convert.ToDateTime(objResponse.Headers["X-EXP-TAT"]);
            }
            else
            {
                // The default column date acts as the "no time given" marker that callers compare
                // against.
                dtmExpectedCompletionTime = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            }
            return Convert.ToDateTime(dtmExpectedCompletionTime);
        }
        #endregion

        #region "GetNESTEmployerReferenceNumber"
        /// <summary>
        /// get nest reference
        /// </summary>
        internal bool GetNESTEmployerReferenceNumber(ref string rstrEmployerReferenceNumber, int vlngPKCompany, ref List<clsBLLMessage> rlsBLLError)
        {
            // Walks from the company's pension funds to each fund's beneficiary and then to the
            // beneficiary's type, and stops at the first fund whose type equals the NEST type
            // string. That fund's scheme reference is returned only if it passes the validator. An
            // invalid reference ends the innermost loop with false, but the outer loops go on to
            // later beneficiaries and funds. The reference is set only on success.
            bool blnGetNESTEmployerReferenceNumber = false;

            clsPensionFund clsPensionFund = new clsPensionFund();
            DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable dtbPensionFund = new DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable();


            clsBeneficiary clsBeneficiary = new clsBeneficiary();
            DORVAVO.Datasets.Standard.dstBeneficiary.tblBeneficiaryDataTable dtbBeneficiary = new DORVAVO.Datasets.Standard.dstBeneficiary.tblBeneficiaryDataTable();

            clsBeneficiaryType clsBeneficiaryType = new clsBeneficiaryType();
            DORVAVO.Datasets.Standard.dstBeneficiaryType.tblBeneficiaryTypeDataTable dtbBeneficiaryType = new DORVAVO.Datasets.Standard.dstBeneficiaryType.tblBeneficiaryTypeDataTable();


            List<clsBLLMessage> lsBLLErrors = new List<clsBLLMessage>();

            GalneRen.Pension.Validate.clsValidate clsValidate = new GalneRen.Pension.Validate.clsValidate();
            try
            {
                // With no pension funds for the company, no loop runs and the flag stays false,
                // which adds the error message below.
                if (clsPensionFund.GetRowsByFKCompany(vlngPKCompany, ref dtbPensionFund))
                {
                    foreach (DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundRow drwPensionFund in dtbPensionFund.Rows)
                    {
                        //get beneficiary
                        if (clsBeneficiary.GetBeneficiaryRow(drwPensionFund.lngFKBeneficiary, ref dtbBeneficiary))
                        {

                            foreach (DORVAVO.Datasets.Standard.dstBeneficiary.tblBeneficiaryRow drwBeneficiary in dtbBeneficiary.Rows)
                            {
                                if (clsBeneficiaryType.GetBeneficiaryTypeRow(drwBeneficiary.lngFKBeneficiaryType, ref dtbBeneficiaryType))
                                {
                                    foreach (DORVAVO.Datasets.Standard.dstBeneficiaryType.tblBeneficiaryTypeRow dtbBeneficiaryTypeResults in dtbBeneficiaryType.Rows)
                                    {
                                        // The type is matched by an exact, case-sensitive string
                                        // comparison, so a differently cased type name is skipped.
                                        if (dtbBeneficiaryTypeResults.strBeneficiaryType == "NEST")
                                        {

                                            // The accepted format of the scheme reference is
                                            // decided by the shared validator, not by this method.
                                            if (clsValidate.ValidNESTReference(drwPensionFund.strSchemeRef) == true)
                                            {
                                                blnGetNESTEmployerReferenceNumber = true;
                                                rstrEmployerReferenceNumber = drwPensionFund.strSchemeRef;
                                                break;
                                            }
                                            else
                                            {
                                                blnGetNESTEmployerReferenceNumber = false;
                                                break;//invalid
                                            }
                                        }
                                        // The flag checks after each loop carry the single inner
                                        // break outward, so a valid reference ends all four loops
                                        // at once.
                                        if (blnGetNESTEmployerReferenceNumber == true)
                                        {
                                            break;
                                        }
                                    }

                                    if (blnGetNESTEmployerReferenceNumber == true)
                                    {
                                        break;
                                    }
                                }
                                if (blnGetNESTEmployerReferenceNumber == true)
                                {
                                    break;
                                }
                            }

                            if (blnGetNESTEmployerReferenceNumber == true)
                            {
                                break;
                            }
                        }
                        if (blnGetNESTEmployerReferenceNumber == true)
                        {
                            break;
                        }
                    }
                }
                // Reached with false both when no NEST-type fund exists and when every one found
                // had an invalid reference; both cases produce the same message.
                if (blnGetNESTEmployerReferenceNumber==false)
                {
                    rlsBLLError.Add(new clsBLLMessage("A valid pension employer reference could not be found", clsEnum.enmMessageType.Error));
                }
            }
            catch (Exception ex)
            {

                throw ex;
            }

            finally
            {

            }
            return blnGetNESTEmployerReferenceNumber;
        }
        #endregion

        #region "ConvertTALMEVIKAutoEnrolTypeToNest"
        /// <summary>
        /// Maps an auto-enrolment activity code to the service's enrolment type. The five
        /// automatic-enrolment activities (standard, at age 22, after ceasing a qualifying scheme,
        /// on the three-year anniversary, and re-enrolment) all become AE. Enrolment after an
        /// opt-in becomes OPTIN. Any other code returns false and leaves the reference untouched,
        /// so the caller must check the result before using it.
        /// </summary>
        internal bool ConvertTALMEVIKAutoEnrolTypeToNest(int vlngAutoEnrolType, ref EnrolmentTypeType renmEnrolmentType)
        {
            bool blnConvertTALMEVIKAutoEnrolTypeToNest = true;

            try
            {
                if (vlngAutoEnrolType == (int)Activities.EmployeeAutoEnrolled ||
                    vlngAutoEnrolType == (int)Activities.EmployeeAutoEnrolledAge22 ||
                    vlngAutoEnrolType == (int)Activities.EnrolledAfterCeasedQualifyingScheme ||
                    vlngAutoEnrolType == (int)Activities.EnrolledOnThreeYearAnniversary ||
                    vlngAutoEnrolType == (int)Activities.EmployeeReenrolled)
                {
                    renmEnrolmentType = EnrolmentTypeType.AE;
                }
                else if (vlngAutoEnrolType == (int)Activities.EnrolmentOccurredAfterOptIn)
                {
                    renmEnrolmentType = EnrolmentTypeType.OPTIN;
                }
                else
                {
                    blnConvertTALMEVIKAutoEnrolTypeToNest = false;
                }

            }
            catch (Exception ex)
            {

                throw ex;
            }



            return blnConvertTALMEVIKAutoEnrolTypeToNest;
        }
        #endregion

        #region "GetPensionTitleFromTalmevikTitle"
        /// <summary>
        /// Matches the payroll title case-insensitively against five known titles. Any other title
        /// is derived from gender and marital status: a married female gets Mrs, any other female
        /// gets Miss, and every non-female gender gets Mr. The method returns true on every path; a
        /// null title throws from ToLower and the exception is rethrown. Example: "MS" gives Ms,
        /// while "Prof" for a single female gives Miss.
        /// </summary>
        internal bool GetPensionTitleFromTalmevikTitle(string vstrTitle, GalneRen.Payroll.Enums.Gender vlngenumGender, GalneRen.Payroll.Enums.MaritalStatus vlngenumMaritalStatus, ref TitleType renmTitle)
        {
            bool blnGetPensionTitleFromTalmevikTitle = true;

            try
            {
                // Lower-casing makes "DR" and "Dr" both match, but surrounding spaces are not
                // trimmed, so " Mr" falls through to the default branch.
                switch (vstrTitle.ToLower())
                {
                    case "mr":
                        renmTitle = TitleType.Mr;
                        break;

                    case "mrs":
                        renmTitle = TitleType.Mrs;
                        break;

                    case "miss":
                        renmTitle = TitleType.Miss;
                        break;

                    case "ms":
                        renmTitle = TitleType.Ms;
                        break;

                    case "dr":
                        renmTitle = TitleType.Dr;
                        break;

                    default:
                        if (vlngenumGender == GalneRen.Payroll.Enums.Gender.Female)
                        {
                            if (vlngenumMaritalStatus == GalneRen.Payroll.Enums.MaritalStatus.Married)
                            {
                                renmTitle = TitleType.Mrs;
                            }
                            else
                            {
                                renmTitle = TitleType.Miss;
                            }
                        }
                        else
                        {
                            renmTitle = TitleType.Mr;

                        }
                        break;
                }
            }
            catch (Exception)
            {

                throw;
            }




            return blnGetPensionTitleFromTalmevikTitle;
        }
        #endregion

        #region "CreateRequest"
        /// <summary>
        /// Creates the request for the given address and HTTP verb, applies proxy settings, and
        /// converts the XML into UTF-8 bytes for the body. The XML is passed by reference, so the
        /// caller sees the edited text. This method only sets headers: the caller receives the
        /// bytes and writes them to the request stream itself.
        /// </summary>
        internal bool CreateRequest(string vstrAction, string strURL, ref string strXml, ref HttpWebRequest objRequest, ref byte[] bytes, ref UTF8Encoding encoding, string vstrAuthEncString)
        {
            bool blnCreateRequest = true;

            clsWebServiceHelper clsWebServiceHelper = new clsWebServiceHelper();
            try
            {
                // WebRequest.Create chooses the request class from the address scheme, so the cast
                // to HttpWebRequest holds only for http and https addresses and throws for any
                // other scheme.
                objRequest = (HttpWebRequest)WebRequest.Create(strURL);

                clsWebServiceHelper.SetWebRequestProxySettings(ref objRequest);

                //preamble xml
                encoding = new UTF8Encoding();
                // The declaration's encoding name is switched from utf-16 to UTF-8 so that it
                // matches the bytes actually produced below. The second replacement rewrites the
                // attribute name "xmlns:xsischemaLocation" into the xsi-prefixed
                // "xsi:schemaLocation" form.
                strXml = strXml.Replace("utf-16", "UTF-8");
                strXml = strXml.Replace("xmlns:xsischemaLocation", "xsi:schemaLocation");

                // ContentLength is taken from this array, so it counts UTF-8 bytes, not
                // characters; for example, a pound sign adds two bytes.
                bytes = encoding.GetBytes((strXml));

                CreateHeaders(vstrAction, bytes, ref objRequest, vstrAuthEncString);

            }
            catch (Exception ex)
            {
                throw ex;
            }




            return blnCreateRequest;
        }

        /// <summary>
        /// Works like the body-carrying overload but sends no payload. The bytes stay null, so
        /// CreateHeaders sets no content type or length. A new encoding is still handed back, and
        /// the caller can use it to read the response.
        /// </summary>
        internal bool CreateRequest(string vstrAction, string strURL, ref HttpWebRequest objRequest, ref UTF8Encoding encoding, string vstrAuthEncString)
        {
            bool blnCreateRequest = true;
            byte[] bytes = null;
            clsWebServiceHelper clsWebServiceHelper = new clsWebServiceHelper();
            try
            {
                objRequest = (HttpWebRequest)WebRequest.Create(strURL);

                clsWebServiceHelper.SetWebRequestProxySettings(ref objRequest);


                encoding = new UTF8Encoding();

                CreateHeaders(vstrAction, bytes, ref objRequest, vstrAuthEncString);
            }
            catch (Exception ex)
            {

                throw ex;
            }




            return blnCreateRequest;
        }

        /// <summary>
        /// Sets Basic authentication using the already-encoded credential string exactly as given,
        /// sets the verb, and adds headers for the provider software name and version. The version
        /// is read from the database on every call through GetVersionNumber.
        /// </summary>
        internal bool CreateHeaders(string vstrAction, byte[] bytes, ref HttpWebRequest objRequest, string vstrAuthEncString)
        {
            bool blnCreateHeaders = true;

            try
            {


                objRequest.Headers.Add("Authorization", "Basic " + vstrAuthEncString);
                objRequest.Method = vstrAction;

                // Content headers are set only when there are at least two body bytes. A null
                // array from the second overload or an empty array from the third leaves both
                // headers unset.
                if (bytes != null && bytes.Length > 1)
                {
                    objRequest.ContentType = "application/xml; charset=utf-8";
                    objRequest.ContentLength = bytes.Length;
                }

                // The product name and database version are sent with every call so that the
                // service can identify the submitting software.
                objRequest.Headers.Add("X-PROVIDER-SOFTWARE", "TALMEVIK Payroll");
                objRequest.Headers.Add("X-PROVIDER-SOFTWARE-VERSION", GetVersionNumber());
            }
            catch (Exception ex)
            {

                throw ex;
            }

            return blnCreateHeaders;
        }

        /// <summary>
        /// Body-less overload used for the GET calls in this class. It passes an empty array, so no
        /// content headers are set, and it returns no encoding.
        /// </summary>
        internal bool CreateRequest(string vstrAction, string strURL, ref HttpWebRequest objRequest, string vstrAuthEncString)
        {
            bool blnCreateRequest = true;
            byte[] bytes = new byte[0];
            clsWebServiceHelper clsWebServiceHelper = new clsWebServiceHelper();
            try
            {
                objRequest = (HttpWebRequest)WebRequest.Create(strURL);
                clsWebServiceHelper.SetWebRequestProxySettings(ref objRequest);

                CreateHeaders(vstrAction, bytes, ref objRequest, vstrAuthEncString);
            }
            catch (Exception ex)
            {

                throw ex;
            }

            return blnCreateRequest;

        }
        #endregion

        #region "GetStatus"
        /// <summary>
        /// Finds the stored transaction for the acknowledgement id, marks earlier submission errors
        /// on its links as resubmitted, and then sends a GET to the results address saved on that
        /// transaction. A 201 Created reply keeps the transaction pending and returns the Location
        /// header as the next address. A 200 OK reply keeps it pending and reports the expected
        /// completion time. Any other success code marks it failed. Web errors are turned into
        /// messages and recorded on the transaction instead of being thrown.
        /// </summary>
        internal bool GetStatus(int vintAcknowledgementId, int intNESTSubmissionType, ref List<clsBLLMessage> rlsBLLError, ref string rstrResponseURL, ref DateTime rdtmExpectedCompletionTime, ref int intPKNestTransaction, string vstrAuthEncString)
        {
            bool blnGetStatus = true;

            var intPKNestTransactionCA = 0;
            var strURLAB = "";
            var strURL = "";
            try
            {

                // The transaction key is copied out before any network call so that the
                // WebException handler below can still update the same row. If the lookup fails,
                // the key stays 0, and the handler saves only when a row comes back.
                if (SelectNestTransactionValues(vintAcknowledgementId, ref intPKNestTransactionCA, ref strURLAB) == true)
                {
                    // Errors from earlier attempts are flagged before the new request, so anything
                    // this poll records is kept separate from them.
                    ClearPreviousErrors(intPKNestTransactionCA, ref rlsBLLError);
                    intPKNestTransaction = intPKNestTransactionCA;
                    strURL = strURLAB;
                    // This request object is replaced inside CreateRequest, which creates its own
                    // request for the same address.
                    HttpWebRequest objRequest = (HttpWebRequest)WebRequest.Create(strURL);

                    CreateRequest("GET", strURL, ref objRequest, vstrAuthEncString);

                    // GetResponse throws a WebException for 4xx and 5xx replies, so only success
                    // codes reach the branches below.
                    HttpWebResponse objResponse = (HttpWebResponse)objRequest.GetResponse();
                    if (objResponse.StatusCode == HttpStatusCode.Created)
                    {
                        // An empty XML string means nothing is archived; only the status, the
                        // expected time and the date stamp change on the row.
                        UpdateNestTransaction(intPKNestTransactionCA, (int)NESTSubmissionStatus.Pending, GetExpectedCompletionTimeFromResponse(objResponse), true, "", ref rlsBLLError);

                        // On 201 the reply points to where the result will appear, and the caller
                        // receives that address to fetch next.
                        rstrResponseURL = objResponse.Headers["Location"];


                    }
                    else if (objResponse.StatusCode == HttpStatusCode.OK)
                    {
                        UpdateNestTransaction(intPKNestTransactionCA, (int)NESTSubmissionStatus.Pending, GetExpectedCompletionTimeFromResponse(objResponse), true, "", ref rlsBLLError);
                        // The header is parsed a second time for the message; when it is missing,
                        // the default column date is what the user sees.
                        rdtmExpectedCompletionTime = GetExpectedCompletionTimeFromResponse(objResponse);
                        rlsBLLError.Add(new clsBLLMessage("Expected response time is " + rdtmExpectedCompletionTime.ToString() + ".", clsEnum.enmMessageType.Information));
                    }
                    else
                    {
                        // A success code other than 200 or 201 is treated as a failed status
                        // request and recorded as failed on the transaction.
                        blnGetStatus = false;
                        rlsBLLError.Add(new clsBLLMessage("Invalid Status Request.", clsEnum.enmMessageType.Error));
                       
                        UpdateNestTransaction(intPKNestTransactionCA, (int)NESTSubmissionStatus.Failed, GetExpectedCompletionTimeFromResponse(objResponse), true, "", ref rlsBLLError);

                    }
                    objResponse.Close();


                }
                else
                {
                    blnGetStatus = false;
                    rlsBLLError.Add(new clsBLLMessage("Invalid Acknowledgement ID.", clsEnum.enmMessageType.Error));

                }


            }
            catch (WebException vwebex)
            {
                // HandleStatusCodeError fills strMessage from the response body. On a timeout the
                // message stays empty and there is no response object, so the transaction row is
                // not changed.
                string strMessage = "";
                HandleStatusCodeError(vwebex, "", ref strMessage, ref rlsBLLError);

                UpdateErrorWebExceptionNestTransaction(vwebex, intPKNestTransactionCA, strMessage, ref rlsBLLError);
                blnGetStatus = false;
            }
            catch (Exception ex)
            {

                // This exact framework text adds a credentials message, and the exception is still
                // rethrown afterwards.
                if (ex.Message == "The remote server returned an error: (401) Unauthorized.")
                {
                    rlsBLLError.Add(new clsBLLMessage("Invalid user credentials.", clsEnum.enmMessageType.Error));
                }
                throw ex;
            }

            return blnGetStatus;
        }
        #endregion

        #region "GetResponse"
        /// <summary>
        /// Fetches a result document with a GET and returns the raw text in vstrXML. It
        /// deserializes that text with the caller's serializer into robjUploadResponse and returns
        /// the X-NEST-STATUS header. The caller must cast the object back to the type its
        /// serializer was built for. A web error is recorded against the given transaction and
        /// returns false. The two exception texts checked below produce a message without throwing;
        /// any other exception is rethrown.
        /// </summary>
        internal bool GetResponse(string vstrURL, ref string rstrResponseURL, ref object robjUploadResponse, ref string rstrNestStatus, string vstrAuthEncString, System.Xml.Serialization.XmlSerializer vSer, int lngPKNestTransaction, ref string vstrXML, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnGetResponse = true;
            string sXml = string.Empty;
            string strMessage = "";
            try
            {
                HttpWebRequest objRequest = (HttpWebRequest)WebRequest.Create(vstrURL);

                CreateRequest("GET", vstrURL, ref objRequest, vstrAuthEncString);

                // A 4xx or 5xx reply raises a WebException here, so the parsing below runs only
                // for success replies.
                HttpWebResponse objResponse = (HttpWebResponse)objRequest.GetResponse();
                UTF8Encoding encoding = new UTF8Encoding();
                StreamReader sr = new StreamReader(objResponse.GetResponseStream(), encoding);
                // The whole body is read into memory as UTF-8 text before it is parsed.
                sXml = sr.ReadToEnd();


                // Parse the file and display each of the nodes.

                XmlReader objXMLReader = XmlReader.Create(new StringReader(sXml));

                // The raw text is handed back before deserializing, so the caller still has it if
                // deserialization throws.
                vstrXML = sXml;


                // Use the Deserialize method to restore the object's state with
                // data from the XML document. 
                robjUploadResponse = vSer.Deserialize(objXMLReader);
                // The status header is read only after deserializing succeeds; if deserialization
                // throws, rstrNestStatus keeps the value the caller passed in.
                rstrNestStatus = objResponse.Headers["X-NEST-STATUS"];


            }
            catch (WebException vwebex)
            {
                // Fills strMessage from the error body, which is then stored on the transaction
                // row named by lngPKNestTransaction.
                HandleStatusCodeError(vwebex, "", ref strMessage, ref rlsBLLError);
                UpdateErrorWebExceptionNestTransaction(vwebex, lngPKNestTransaction, strMessage, ref rlsBLLError);
                blnGetResponse = false;
            }
            catch (Exception ex)
            {
                if (ex.Message == "The remote server returned an error: (401) Unauthorized.")
                {

                    rlsBLLError.Add(new clsBLLMessage("Invalid user credentials.", clsEnum.enmMessageType.Error));
                }
                else if (ex.Message == "Invalid URI: The URI is empty.")
                {
                    // WebRequest.Create raises this text for an empty address, for example when a
                    // transaction has no results address stored yet.
                    rlsBLLError.Add(new clsBLLMessage("The URI is empty.", clsEnum.enmMessageType.Error));
                }
                else
                {
                    throw ex;
                }
            }



            return blnGetResponse;
        }
        #endregion

        #region "GetVersionNumber"
        /// <summary>
        /// Returns the database version string that CreateHeaders sends as the provider software
        /// version; each call reads it again.
        /// </summary>
        internal string GetVersionNumber()
        {
            string strVersionNumber;



            try
            {
                clsConfiguration.clsDatabaseVersion objDatabaseVersion = new clsConfiguration.clsDatabaseVersion();
                // Any failure while reading the version is rethrown, so a request cannot be built
                // without a version header.
                strVersionNumber = objDatabaseVersion.GetDatabaseVersion();
            }
            catch (Exception ex)
            {

                throw ex;
            }

            return strVersionNumber;
        }
        #endregion

        #region"InsertNestTransaction"
        /// <summary>
        /// Records a submission that is tied to the acknowledgement id of an earlier contributions
        /// update. It passes false as the response-XML flag to the shared routine, which does all
        /// the row and archive work.
        /// </summary>
        internal bool InsertNestTransaction(HttpWebResponse objResponse, int vlngPKCompany, int vintNESTSubmissionType, int vintNESTSubmissionStatus, ref int rintPKJustInserted, int vlngTaxPeriod, PayFrequency venmPayFrequency, string vstrXML, ref List<clsBLLMessage> rlsBLLError, int vlngUpdateContributionsAcknowledgementID)
        {


            bool blnInsertNestTransaction;

            try
            {
                // The submitted XML is forwarded so that it can be archived and its file name
                // stored on the transaction row.
                blnInsertNestTransaction = InsertNestTransactionCommon(objResponse, vlngPKCompany, vintNESTSubmissionType, vintNESTSubmissionStatus, ref rintPKJustInserted, vlngTaxPeriod, venmPayFrequency, ref rlsBLLError, vlngUpdateContributionsAcknowledgementID, false, vstrXML);
            }
            catch (Exception ex)
            {
                blnInsertNestTransaction = false;
                throw ex;
            }



            return blnInsertNestTransaction;
        }
        /// <summary>
        /// overload settng updatecontributreAck to 0
        /// </summary>
        internal bool InsertNestTransaction(HttpWebResponse objResponse, int vlngPKCompany, int vintNESTSubmissionType, int vintNESTSubmissionStatus, ref int rintPKJustInserted, int vlngTaxPeriod, PayFrequency venmPayFrequency, string vstrXML, ref List<clsBLLMessage> rlsBLLError)
        {
            // Overload for submissions not tied to an earlier contributions update: 0 is stored as
            // that acknowledgement id.
            bool blnInsertNestTransaction;
            int vlngUpdateContributionsAcknowledgementID = 0;

            try
            {

                blnInsertNestTransaction = InsertNestTransactionCommon(objResponse, vlngPKCompany, vintNESTSubmissionType, vintNESTSubmissionStatus, ref rintPKJustInserted, vlngTaxPeriod, venmPayFrequency, ref rlsBLLError, vlngUpdateContributionsAcknowledgementID, false, vstrXML);

            }
            catch (Exception ex)
            {
                blnInsertNestTransaction = false;
                throw ex;
            }

            return blnInsertNestTransaction;
        }
        /// <summary>
        /// Upserts the transaction row by the acknowledgement id taken from the X-ACKID header. An
        /// existing row for that id is overwritten with the new company, method, status, HTTP code,
        /// expected time and headers; otherwise a new row is created. When XML is supplied and the
        /// company exists, the XML is then archived and the row is saved again with the archive
        /// file name. The row key comes back in rintPKJustInserted. A missing X-ACKID header
        /// converts to 0.
        /// </summary>
        internal bool InsertNestTransactionCommon(HttpWebResponse objResponse, int vlngPKCompany, int vintNESTSubmissionType, int vintNESTSubmissionStatus, ref int rintPKJustInserted, int vlngTaxPeriod, PayFrequency venmPayFrequency, ref List<clsBLLMessage> rlsBLLError, int vlngUpdateContributionsAcknowledgementID, bool vblnResponseXML, string vstrXML)
        {

            bool blnInsertNestTransaction = true;

            clsNestTransaction clsNestTransaction = new clsNestTransaction();
            dstNestTransaction.tblNestTransactionDataTable dtbNestTransaction = new dstNestTransaction.tblNestTransactionDataTable();
            dstNestTransaction.tblNestTransactionRow drwNestTransaction;
            clsEnumConversion eClass = new clsEnumConversion();
            clsAudit clsAudit = new clsAudit();

            clsCompany clsCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtbCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drwCompany;
            clsBLLMessage clsBLLMessage = new clsBLLMessage();
            List<clsMessage> lsValidationError = new List<clsMessage>();
            clsLUPayFrequency clsLUPayFrequency = new clsLUPayFrequency();
            string strPayFrequency = "";
            int intPayFrequency = 0;
            string strAudit = "";

            try
            {
                // The header is a string, and Convert.ToInt32 of a null string gives 0, so
                // responses without the header all look up id 0.
                if (clsNestTransaction.GetRowsByAcknowledgementID(Convert.ToInt32(objResponse.Headers["X-ACKID"]), ref dtbNestTransaction))
                {
                    // Only the first row for the acknowledgement id is reused, even when several
                    // rows share it.
                    drwNestTransaction = (dstNestTransaction.tblNestTransactionRow)dtbNestTransaction.Rows[0];
                    drwNestTransaction.lngFKCompany = vlngPKCompany;
                    drwNestTransaction.lngenmWebApiMethod = vintNESTSubmissionType;
                    drwNestTransaction.lngenmStatus = vintNESTSubmissionStatus;
                    // Converting the status enum stores the numeric HTTP code, for example 201 for
                    // Created or 200 for OK.
                    drwNestTransaction.lngHttpStatusCode = Convert.ToInt32(objResponse.StatusCode);

                    drwNestTransaction.dtmExpectedCompletionTime = GetExpectedCompletionTimeFromResponse(objResponse);
                    drwNestTransaction.lngApproveForPaymentAckID = vlngUpdateContributionsAcknowledgementID;
                    drwNestTransaction.strNestStatus = objResponse.Headers["X-NEST-STATUS"];
                    // The results address is overwritten only when the reply carries one, so a
                    // follow-up reply without Location keeps the earlier address.
                    if (objResponse.Headers["Location"] != null)
                    {
                        drwNestTransaction.strResultsUri = objResponse.Headers["Location"];
                    }
                    // Error details, total payable and schedule reference are reset because the
                    // row now describes this newer response.
                    drwNestTransaction.strErrorCode = "";
                    drwNestTransaction.strErrorMessage = "";
                    drwNestTransaction.lngTaxPeriod = vlngTaxPeriod;
                    drwNestTransaction.dblTotalAmountPayable = 0;
                    drwNestTransaction.strScheduleRefNumber = "";
                    drwNestTransaction.dtmDateCreated = System.DateTime.Now;

                    blnInsertNestTransaction = clsNestTransaction.SaveRow(drwNestTransaction, ref rintPKJustInserted, ref rlsBLLError);
                    if (blnInsertNestTransaction == false)
                    {
                        blnInsertNestTransaction = false;
                    }
                    else
                    {
                        // When SaveRow gives back no positive key, the key already on the reused
                        // row is returned instead, so the caller still gets the row's key.
                        if (!(rintPKJustInserted > 0))
                        {
                            rintPKJustInserted = drwNestTransaction.lngPKNestTransaction;
                        }
                    }


                }
                else
                {
                    // No row exists yet for this acknowledgement id, so a new one is built from
                    // the response.
                    drwNestTransaction = (dstNestTransaction.tblNestTransactionRow)dtbNestTransaction.NewRow();
                    drwNestTransaction.lngFKCompany = vlngPKCompany;
                    drwNestTransaction.lngenmWebApiMethod = vintNESTSubmissionType;
                    drwNestTransaction.lngenmStatus = vintNESTSubmissionStatus;
                    drwNestTransaction.lngHttpStatusCode = Convert.ToInt32(objResponse.StatusCode);
                    // Only new rows set the acknowledgement id; a reused row already carries it
                    // from the lookup.
                    drwNestTransaction.lngAcknowledgementId = Convert.ToInt32(objResponse.Headers["X-ACKID"]);
                    drwNestTransaction.dtmExpectedCompletionTime = GetExpectedCompletionTimeFromResponse(objResponse);
                    drwNestTransaction.lngApproveForPaymentAckID = vlngUpdateContributionsAcknowledgementID;
                    drwNestTransaction.dtmDateCreated = System.DateTime.Now;
                    drwNestTransaction.strNestStatus = objResponse.Headers["X-NEST-STATUS"];
                    drwNestTransaction.strResultsUri = objResponse.Headers["Location"];
                    drwNestTransaction.strErrorCode = "";
                    drwNestTransaction.strErrorMessage = "";
                    drwNestTransaction.lngTaxPeriod = vlngTaxPeriod;
                    drwNestTransaction.dblTotalAmountPayable = 0;
                    drwNestTransaction.strScheduleRefNumber = "";
                    drwNestTransaction.dtmDateCreated = System.DateTime.Now;

                    blnInsertNestTransaction = clsNestTransaction.SaveRow(drwNestTransaction, ref rintPKJustInserted, ref rlsBLLError);
                    if (blnInsertNestTransaction == false)
                    {
                        blnInsertNestTransaction = false;
                    }
                }
                // Archiving needs the company name, so a missing company row returns false even
                // though the transaction row was already saved above.
                if (clsCompany.GetCompanyRow(vlngPKCompany, ref dtbCompany))
                {
                    drwCompany = (dstCompany.tblCompanyRow)dtbCompany.Rows[0];
                    // The pay frequency is turned into its lookup key and then into its
                    // description for the archive. When no key matches, an empty description is
                    // used.
                    if (clsLUPayFrequency.GetPKFromEnum(ref intPayFrequency, venmPayFrequency))
                    {
                        clsLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, intPayFrequency);
                    }
                    else
                    {
                        strPayFrequency = "";
                    }
                    // With empty XML nothing is archived, and the result of the first save becomes
                    // the method's result.
                    if (vstrXML != "")
                    {
                        // The archive call receives the row key, the submission type, the status
                        // and the response flag. It hands back the file name in strAudit and any
                        // validation messages.
                        if (clsAudit.StoreNESTXML(drwCompany.strCompanyName, (GalneRen.Pensions.Enums.NESTSubmissionType)vintNESTSubmissionType, strPayFrequency, vlngTaxPeriod, (GalneRen.Pensions.Enums.NESTSubmissionStatus)vintNESTSubmissionStatus, vblnResponseXML, rintPKJustInserted, vstrXML, ref strAudit, ref lsValidationError))
                        {
                            // The "Sent_" and "Response_" markers are removed from the archive
                            // name before it is stored on the row.
                            RemoveStatusFromFileName(ref strAudit);
                            // When the in-memory row still has no positive key, the key returned
                            // by the first save is copied in, so the second save targets that same
                            // record.
                            if (!(drwNestTransaction.lngPKNestTransaction > 0))
                            {
                                drwNestTransaction.lngPKNestTransaction = rintPKJustInserted;
                            }
                            drwNestTransaction.strSubmissionFileName = strAudit;
                            // Second save of the same row, this time only to store the archive
                            // file name.
                            blnInsertNestTransaction = clsNestTransaction.SaveRow(drwNestTransaction, ref rintPKJustInserted, ref rlsBLLError);

                            if (blnInsertNestTransaction == false)
                            {
                                blnInsertNestTransaction = false;
                            }
                            // Validation messages from the archive step reach the caller only when
                            // archiving succeeded.
                            clsBLLMessage.ConvertSharedMessageToBLLMessage(lsValidationError, ref rlsBLLError);
                        }
                        else
                        {
                            blnInsertNestTransaction = false;
                            // The transaction row is already saved by this point, which is why the
                            // text says the message was sent even though archiving failed.
                            rlsBLLError.Add(new clsBLLMessage("Failed to store XML, message has been successfully sent.", clsEnum.enmMessageType.Error));

                        }
                    }
                }
                else
                {
                    blnInsertNestTransaction = false;
                    rlsBLLError.Add(new clsBLLMessage("Failed to store XML, message has been successfully sent.", clsEnum.enmMessageType.Error));

                }
                RemoveStatusFromFileName(ref strAudit);
            }
            catch (Exception ex)
            {
                blnInsertNestTransaction = false;
                throw ex;
            }

            return blnInsertNestTransaction;
        }
        #endregion

        #region "InsertNestSubmissionEmployeeLink"
        /// <summary>
        /// Creates one link row between an employee and a transaction and returns the new key.
        /// CreateSubmissionError attaches errors to that key, and ClearPreviousErrors and
        /// ReturnEmployeeListForNestTransaction read the links back. No existing link is checked
        /// here; SelectNestSubmissionEmployeeLink finds a link that already exists.
        /// </summary>
        internal bool InsertNestSubmissionEmployeeLink(int vlngFKEmployee, int vlngFKNestTransaction, ref List<clsBLLMessage> rlsBLLError, ref int rintPKJustInserted)
        {
            bool blnInsertNestSubmissionEmployeeLink;
            clsNestSubmissionEmployeeLink clsNestSubmissionEmployeeLink = new clsNestSubmissionEmployeeLink();
            dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkDataTable dtbNestSubmissionEmployeeLink = new dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkDataTable();
            try
            {
                dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow drwNestSubmissionEmployeeLink = (dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow)dtbNestSubmissionEmployeeLink.NewRow();
                drwNestSubmissionEmployeeLink.lngFKNestTransaction = vlngFKNestTransaction;
                drwNestSubmissionEmployeeLink.lngFKEmployee = vlngFKEmployee;
                // The new key is returned through rintPKJustInserted so that the caller can attach
                // submission errors to this link.
                blnInsertNestSubmissionEmployeeLink = clsNestSubmissionEmployeeLink.SaveRow(drwNestSubmissionEmployeeLink, ref rintPKJustInserted, ref rlsBLLError);

            }
            catch (Exception ex)
            {
                blnInsertNestSubmissionEmployeeLink = false;
                throw ex;
            }



            return blnInsertNestSubmissionEmployeeLink;
        }
        #endregion

        #region "InsertNestSubmissionPayLink"
        /// <summary>
        /// Creates one link row between a pay record and a transaction and returns its key.
        /// ClearPreviousErrors later walks these links to flag their errors, just as it does for
        /// employee links.
        /// </summary>
        internal bool InsertNestSubmissionPayLink(int vlngFKPay, int vlngFKNestTransaction, ref List<clsBLLMessage> rlsBLLError, ref int rintPKJustInserted)
        {
            bool blnInsertNestSubmissionPayLink;
            clsNestSubmissionPayLink clsNestSubmissionPayLink = new clsNestSubmissionPayLink();
            dstNestSubmissionPayLink.tblNestSubmissionPayLinkDataTable dtbNestSubmissionPayLink = new dstNestSubmissionPayLink.tblNestSubmissionPayLinkDataTable();
            try
            {
                dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow drwNestSubmissionPayLink = (dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow)dtbNestSubmissionPayLink.NewRow();
                drwNestSubmissionPayLink.lngFKNestTransaction = vlngFKNestTransaction;
                drwNestSubmissionPayLink.lngFKPay = vlngFKPay;
                blnInsertNestSubmissionPayLink = clsNestSubmissionPayLink.SaveRow(drwNestSubmissionPayLink, ref rintPKJustInserted, ref rlsBLLError);

            }
            catch (Exception ex)
            {
                blnInsertNestSubmissionPayLink = false;
                throw ex;
            }


            return blnInsertNestSubmissionPayLink;
        }
        #endregion

        #region"UpdateNestTransaction"
        /// <summary>
        /// Loads the transaction by key and archives any given XML under the row's company, method
        /// and tax period, with an empty pay frequency. It then sets the status, refreshes the date
        /// stamp and stores the archive file name when one was produced. The expected completion
        /// time changes only when the new value is later than the default date. Returns false when
        /// no row is found; a missing company only skips archiving.
        /// </summary>
        internal bool UpdateNestTransaction(int vlngPKNestTransaction, int vintNESTSubmissionStatus, DateTime dtmExpectedCompletionTime, bool vblnResponseXML, string vstrXML, ref List<clsBLLMessage> rlsBLLError)
        {
            //vstrXML is full XML string
            bool blnUpdateNestTransaction = true;
            clsNestTransaction clsNestTransaction = new clsNestTransaction();
            dstNestTransaction.tblNestTransactionDataTable dtbNestTransaction = new dstNestTransaction.tblNestTransactionDataTable();
            dstNestTransaction.tblNestTransactionRow drwNestTransaction;

            int intRowJustSaved = 0;
            clsEnumConversion eClass = new clsEnumConversion();


            clsAudit clsAudit = new clsAudit();

            clsCompany clsCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtbCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drwCompany;
            clsBLLMessage clsBLLMessage = new clsBLLMessage();
            List<clsMessage> lsValidationError = new List<clsMessage>();

            string strAudit = "";
            try
            {
                if (clsNestTransaction.GetNestTransactionRow(vlngPKNestTransaction, ref dtbNestTransaction))
                {
                    drwNestTransaction = (dstNestTransaction.tblNestTransactionRow)dtbNestTransaction.Rows[0];


                    if (clsCompany.GetCompanyRow(drwNestTransaction.lngFKCompany, ref dtbCompany))
                    {
                        drwCompany = (dstCompany.tblCompanyRow)dtbCompany.Rows[0];
                        // Callers pass an empty string to change only the status, as GetStatus
                        // does.
                        if (vstrXML != "")
                        {
                            if (clsAudit.StoreNESTXML(drwCompany.strCompanyName, (GalneRen.Pensions.Enums.NESTSubmissionType)drwNestTransaction.lngenmWebApiMethod, "", drwNestTransaction.lngTaxPeriod, (GalneRen.Pensions.Enums.NESTSubmissionStatus)vintNESTSubmissionStatus, vblnResponseXML, vlngPKNestTransaction, vstrXML, ref strAudit, ref lsValidationError))
                            {
                                clsBLLMessage.ConvertSharedMessageToBLLMessage(lsValidationError, ref rlsBLLError);
                            }
                        }
                    }
                    RemoveStatusFromFileName(ref strAudit);
                    // Example: a reply without the turnaround header yields the default date,
                    // which is not greater than itself, so the previously stored expected time is
                    // kept.
                    if (dtmExpectedCompletionTime > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                    {
                        drwNestTransaction.dtmExpectedCompletionTime = dtmExpectedCompletionTime;
                    }

                    // The date stamp is rewritten on each update, so it holds the time of the
                    // latest change.
                    drwNestTransaction.dtmDateCreated = System.DateTime.Now;
                    drwNestTransaction.lngenmStatus = vintNESTSubmissionStatus;
                    // An empty name means nothing was archived, so the file name stored earlier is
                    // kept.
                    if (strAudit != "")
                    {
                        drwNestTransaction.strSubmissionFileName = strAudit;
                    }

                    // The returned key is discarded, because this save updates an existing row.
                    blnUpdateNestTransaction = clsNestTransaction.SaveRow(drwNestTransaction, ref intRowJustSaved, ref rlsBLLError);
                }
                else
                {
                    blnUpdateNestTransaction = false;
                }

            }
            catch (Exception ex)
            {

                throw ex;
            }


            return blnUpdateNestTransaction;
        }
        #endregion

        #region"RemoveStatusFromFileName"
        /// <summary>
        /// Removes every occurrence of "Sent_" and "Response_" anywhere in the name, not only at
        /// the start. For example, "Sent_X.xml" becomes "X.xml" and "A_Response_B" becomes "A_B".
        /// The method always returns true, and a null name throws.
        /// </summary>
        internal bool RemoveStatusFromFileName(ref string rstrFileName)
        {
            bool blnRemoveStatusFromFileName = true;
            try
            {
                rstrFileName = rstrFileName.Replace("Sent_", "");
                rstrFileName = rstrFileName.Replace("Response_", "");
            }
            catch (Exception ex)
            {
                throw ex;
            }


            return blnRemoveStatusFromFileName;
        }
        #endregion

        #region "InsertErrorExceptionNestTransaction"
        /// <summary>
        /// Records an exception that happened before any response arrived. It saves a new failed
        /// row with HTTP code 0, acknowledgement id 0, the default completion time and the
        /// exception text. It also adds that text to the caller's message list. Returns whether the
        /// save succeeded.
        /// </summary>
        internal bool InsertErrorExceptionNestTransaction(Exception ExError, int vlngPKCompany, int vintNESTSubmissionType, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnInsertErrorExceptionNestTransaction = false;
            clsNestTransaction clsNestTransaction = new clsNestTransaction();
            dstNestTransaction.tblNestTransactionDataTable dtbNestTransaction = new dstNestTransaction.tblNestTransactionDataTable();

            dstNestTransaction.tblNestTransactionRow drwNestTransaction;
            int intStatus = 0;
            try
            {

                drwNestTransaction = (dstNestTransaction.tblNestTransactionRow)dtbNestTransaction.NewRow();
                drwNestTransaction.lngFKCompany = vlngPKCompany;
                drwNestTransaction.lngenmWebApiMethod = vintNESTSubmissionType;
                drwNestTransaction.lngenmStatus = (int)NESTSubmissionStatus.Failed;
                drwNestTransaction.lngHttpStatusCode = 0;
                drwNestTransaction.lngAcknowledgementId = 0;
                drwNestTransaction.dtmExpectedCompletionTime = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;

                // The literal status text matches what UpdateErrorWebExceptionNestTransaction
                // writes for web failures.
                drwNestTransaction.strNestStatus = "FAILED";
                drwNestTransaction.strResultsUri = "";
                drwNestTransaction.strErrorCode = "";
                drwNestTransaction.strErrorMessage = ExError.Message;

                blnInsertErrorExceptionNestTransaction = clsNestTransaction.SaveRow(drwNestTransaction, ref intStatus, ref rlsBLLError);
                rlsBLLError.Add(new clsBLLMessage(ExError.Message, clsEnum.enmMessageType.Error));

            }
            catch (Exception ex)
            {

                throw ex;
            }


            return blnInsertErrorExceptionNestTransaction;
        }
        /// <summary>
        /// Marks an existing transaction as failed after a web error that carried an HTTP response.
        /// It stores the status code, the message text from HandleStatusCodeError, and a status
        /// chosen by GetStatusFromFailedMessage. When there is no response, such as on a timeout,
        /// or no matching row, nothing is saved and false is returned.
        /// </summary>
        internal bool UpdateErrorWebExceptionNestTransaction(WebException ExError, int vlngPKNestTransaction, string vstrMessage, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnUpdateErrorWebExceptionNestTransaction = false;
            clsNestTransaction clsNestTransaction = new clsNestTransaction();
            dstNestTransaction.tblNestTransactionDataTable dtbNestTransaction = new dstNestTransaction.tblNestTransactionDataTable();

            dstNestTransaction.tblNestTransactionRow drwNestTransaction;
            int intStatus = 0;
            // Starts at the enum's zero value; GetStatusFromFailedMessage sets it on both of its
            // paths before it is stored.
            GalneRen.Pensions.Enums.NESTSubmissionStatus enmNESTSubmissionStatus = new GalneRen.Pensions.Enums.NESTSubmissionStatus();

            try
            {

                // The lookup result is not checked here; the row count below decides whether
                // anything is saved.
                clsNestTransaction.GetNestTransactionRow(vlngPKNestTransaction, ref dtbNestTransaction);

                // Connection failures and timeouts carry no response, so this cast yields null and
                // the row is left unchanged.
                var response = ExError.Response as HttpWebResponse;

                if (response != null)
                {
                    if (dtbNestTransaction.Count > 0)
                    {
                        drwNestTransaction = (dstNestTransaction.tblNestTransactionRow)dtbNestTransaction.Rows[0];
                        GetStatusFromFailedMessage(vstrMessage, ref enmNESTSubmissionStatus);
                        drwNestTransaction.lngHttpStatusCode = (int)response.StatusCode;
                        drwNestTransaction.strNestStatus = "FAILED";
                        drwNestTransaction.strErrorMessage = vstrMessage;

                        drwNestTransaction.lngenmStatus = (int)enmNESTSubmissionStatus;
                        blnUpdateErrorWebExceptionNestTransaction = clsNestTransaction.SaveRow(drwNestTransaction, ref intStatus, ref rlsBLLError);
                    }
                }

            }
            catch (Exception ex)
            {

                throw ex;
            }


            return blnUpdateErrorWebExceptionNestTransaction;
        }


        /// <summary>
        /// strErrorCode,vstrMessage
        /// </summary>
        internal bool InsertErrorWebExceptionNestTransaction(int vintStatusCode, int vlngPKCompany, int vintNESTSubmissionType, string vstrMessage, ref List<clsBLLMessage> rlsBLLError)
        {
            // Works like InsertErrorExceptionNestTransaction, but takes an explicit HTTP code and
            // message text and does not add anything to the message list itself. ProcessErrorXML
            // uses it to store the joined error text.
            bool blnInsertErrorExceptionNestTransaction = false;
            clsNestTransaction clsNestTransaction = new clsNestTransaction();
            dstNestTransaction.tblNestTransactionDataTable dtbNestTransaction = new dstNestTransaction.tblNestTransactionDataTable();

            dstNestTransaction.tblNestTransactionRow drwNestTransaction;
            int intStatus = 0;
            try
            {

                drwNestTransaction = (dstNestTransaction.tblNestTransactionRow)dtbNestTransaction.NewRow();
                drwNestTransaction.lngFKCompany = vlngPKCompany;
                drwNestTransaction.lngenmWebApiMethod = vintNESTSubmissionType;
                drwNestTransaction.lngenmStatus = (int)NESTSubmissionStatus.Failed;
                drwNestTransaction.lngHttpStatusCode = vintStatusCode;
                drwNestTransaction.lngAcknowledgementId = 0;
                drwNestTransaction.dtmExpectedCompletionTime = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;

                drwNestTransaction.strNestStatus = "FAILED";
                drwNestTransaction.strResultsUri = "";
                drwNestTransaction.strErrorCode = "";
                drwNestTransaction.strErrorMessage = vstrMessage;

                blnInsertErrorExceptionNestTransaction = clsNestTransaction.SaveRow(drwNestTransaction, ref intStatus, ref rlsBLLError);

            }
            catch (Exception ex)
            {

                throw ex;
            }


            return blnInsertErrorExceptionNestTransaction;
        }
        #endregion

        #region"AddCommonNameSpaces"
        /// <summary>
        /// Registers the seven short prefixes used by the service's schemas on the caller's
        /// namespace set, so the serialized request elements carry these prefixes instead of
        /// generated ones. It returns true unless an exception is rethrown.
        /// </summary>
        public bool AddCommonNameSpaces(ref XmlSerializerNamespaces rxsn)
        {
            bool blnAddCommonNameSpaces = true;

            try
            {
                rxsn.Add("cnr", "http://www.ws.nestpensions.org.uk/ns/ContributionRates");
                rxsn.Add("com", "http://www.ws.nestpensions.org.uk/ns/CommonTypes");
                rxsn.Add("emp", "http://www.ws.nestpensions.org.uk/ns/Employer");
                rxsn.Add("grp", "http://www.ws.nestpensions.org.uk/ns/Group");
                rxsn.Add("mem", "http://www.ws.nestpensions.org.uk/ns/Member");
                rxsn.Add("per", "http://www.ws.nestpensions.org.uk/ns/Person");
                rxsn.Add("pms", "http://www.ws.nestpensions.org.uk/ns/PaymentSource");
            }
            catch (Exception ex)
            {

                throw ex;
            }


            return blnAddCommonNameSpaces;
        }
        #endregion

        #region "IsDateTimeWithinOneMinute"
        /// <summary>
        /// allow cTime to be within one minute of dtmTimeToCompare
        /// 
        /// vblnTime restricts to NEST response time regardless of how long it takes to receive it handy during development
        /// </summary>
        internal bool IsDateTimeWithinOneMinute(DateTime dtmTimeToCompare, bool blnUseExpectedDate)
        {
            // Returns true when the expected-date check is off. Otherwise it returns true once the
            // current time plus one minute passes the compared time, that is, from one minute
            // before that time onward. Example: with a compared time of 10:05, at 10:04:30 now
            // plus one minute is 10:05:30, giving true; at 10:03 it gives false.
            bool blnIsDateTimeWithinOneMinute = true;

            try
            {
                if (blnUseExpectedDate == true)
                {
                    //expected completetion date
                    //outside expected time production time try again
                    if ((System.DateTime.Now.AddMinutes(1)) > dtmTimeToCompare)
                    {
                        blnIsDateTimeWithinOneMinute = true;
                    }
                    else
                    {
                        blnIsDateTimeWithinOneMinute = false;
                    }
                }
                else
                {
                    blnIsDateTimeWithinOneMinute = true;
                }
            }
            catch (Exception ex)
            {

                throw ex;
            }

            return blnIsDateTimeWithinOneMinute;
        }
        #endregion

        #region "WaitTillExpectedCompletionTime"
        /// <summary>
        /// Blocks the calling thread, checking once a second, until the current time reaches the
        /// expected completion time. With the flag off it returns at once. The loop body runs
        /// before the first check, so an enabled wait always lasts at least one second, even when
        /// the time is the default date.
        /// </summary>
        internal bool WaitTillExpectedCompletionTime(DateTime vdtmExpectedCompletionTime, bool blnUseExpectedDate)
        {
            bool blnWaitTillExpectedCompletionTime = true;
            try
            {
                if (blnUseExpectedDate == true)
                {
                    do
                    {
                        // Sleeping in whole-second steps means the wait can end up to a second
                        // after the target time.
                        System.Threading.Thread.Sleep(1000);
                    }
                    while (System.DateTime.Now < vdtmExpectedCompletionTime);
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }


            return blnWaitTillExpectedCompletionTime;
        }
        #endregion

        #region"SelectNestTransaction"

        /// <summary>
        /// Reads the key and results address of the transaction for an acknowledgement id by
        /// building the SQL text with the id. Only the first returned row is used when several
        /// share the id. Returns false when the query reports failure, and leaves both outputs as
        /// passed in that case.
        /// </summary>
        internal bool SelectNestTransactionValues(int vintAcknowledgementId, ref int rlngPKNestTransaction, ref string rstrURL)
        {
            bool blnGetNestTransactionValues = true;
            clsDynamicSQL clsDynamicSQL = new clsDynamicSQL();

            string strQry = "";
            DataTable dtbResults = new DataTable();
            try
            {

                strQry = " SELECT lngPKNestTransaction,strResultsUri from tblNestTransaction" +
                            "         where lngAcknowledgementId =" + vintAcknowledgementId;

                if (clsDynamicSQL.GetDynamicSQL(ref dtbResults, strQry) == true)
                {
                    DataRow drwIndividualInvestment = dtbResults.Rows[0];
                    // Field<string> returns null for a database null, so the caller can receive a
                    // null address.
                    rstrURL = drwIndividualInvestment.Field<string>("strResultsUri");

                    // Field<int> needs a non-null integer value in this column.
                    rlngPKNestTransaction = drwIndividualInvestment.Field<int>("lngPKNestTransaction");


                }
                else
                {

                    blnGetNestTransactionValues = false;
                }

            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnGetNestTransactionValues;
        }



        /// <summary>
        /// Returns only the expected completion time stored for the acknowledgement id. The success
        /// flag is whatever the query reports, and the time is taken from the first returned row.
        /// </summary>
        internal bool SelectNestTransactionValues(int vintAcknowledgementId, ref DateTime rdtmExpectedCompletionTime)
        {
            bool blnGetNestTransactionValues = true;
            clsDynamicSQL clsDynamicSQL = new clsDynamicSQL();

            string strQry = "";
            DataTable dtbResults = new DataTable();
            try
            {
                strQry = " SELECT lngPKNestTransaction,strResultsUri,dtmExpectedCompletionTime from tblNestTransaction" +
                        "         where lngAcknowledgementId =" + vintAcknowledgementId;

                blnGetNestTransactionValues = clsDynamicSQL.GetDynamicSQL(ref dtbResults, strQry);
                DataRow drwIndividualInvestment = dtbResults.Rows[0];


                rdtmExpectedCompletionTime = drwIndividualInvestment.Field<DateTime>("dtmExpectedCompletionTime");




            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnGetNestTransactionValues;
        }

        #endregion

        #region"SelectNestTransactionDataTable"

        /// <summary>
        /// Returns every transaction key stored for an acknowledgement id as a table. The caller's
        /// table is replaced only when the query succeeds. ClearPreviousErrorsByAckID uses it to
        /// flag errors on all of those transactions.
        /// </summary>
        internal bool SelectNestTransactionDataTable(int vintAcknowledgementId, ref DataTable rdtNestTransaction)

        {
            bool blnGetNestTransactionValues = true;
            clsDynamicSQL clsDynamicSQL = new clsDynamicSQL();

            string strQry = "";
            DataTable dtbResults = new DataTable();
            try
            {
                strQry = " SELECT lngPKNestTransaction from tblNestTransaction" +
                        "  where lngAcknowledgementId =" + vintAcknowledgementId;

                if (clsDynamicSQL.GetDynamicSQL(ref dtbResults, strQry) == true)
                {
                    blnGetNestTransactionValues = true;
                    rdtNestTransaction = dtbResults;
                }
                else
                {

                    blnGetNestTransactionValues = false;
                }

            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnGetNestTransactionValues;
        }

        #endregion
        #region "GetCompanyPRPSettings"
        /// <summary>
        /// Reads the company row and reports two settings. The aligned-to-pay-period flag is the
        /// inverse of the company's aligned-to-tax-period flag. The pay-period PRP type is cast
        /// directly from its stored integer. Example: a company aligned to tax periods yields
        /// false, which GetNESTPaymentFrequencyFromDescription turns into TaxWeekly or TaxMonthly.
        /// </summary>
        internal bool GetCompanyPRPSettings(int vintPKCompany, ref bool rblnCompanyPRPAlignedToPP, ref PayPeriodPRPType rlngenmPayPeriodPRPType)
        {
            bool blnSelectCompanyPRPSettings = true;
            try
            {
                BRASAVEL.clsCompany objCompany = new BRASAVEL.clsCompany();
                DORVAVO.clsDALCompany objDALCompany = new DORVAVO.clsDALCompany();
                DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable tblCompany = new DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable();
                // The first row returned for the company key supplies both settings.
                objDALCompany.SelectRow(vintPKCompany, ref tblCompany);
                DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow drwCompany = (DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow)tblCompany.Rows[0];
                if (drwCompany.blnPRPalignedToTaxperiod == true)
                {
                    rblnCompanyPRPAlignedToPP = false;
                }
                else
                {
                    rblnCompanyPRPAlignedToPP = true;
                }

                // The cast does not check the stored integer against the enum, so any value is
                // passed through as it is.
                rlngenmPayPeriodPRPType = (PayPeriodPRPType)drwCompany.lngenmPayPeriodPRPType;

            }
            catch (Exception ex)
            {

                throw ex;
            }


            return blnSelectCompanyPRPSettings;

        }
        #endregion
        #region "GetNESTPaymentFrequencyFromDescription"
        /// <summary>
        /// Maps a pay-frequency description to the service's frequency, matching it exactly and
        /// case-sensitively. "Weekly" gives Weekly or TaxWeekly depending on alignment. "2-weekly"
        /// and "4-weekly" give Fortnightly and FourWeekly regardless of alignment. Every other
        /// description, including unknown ones, gives Monthly or TaxMonthly. The method returns
        /// true on every path.
        /// </summary>
        internal bool GetNESTPaymentFrequencyFromDescription(string vstrPayFrequencyDescription, bool vblnPRPAlignedToPP, ref FrequencyType renmNestPayFrequency)
        {
            bool blnGetNESTPaymentFrequencyFromDescription = true;

            try
            {


                switch (vstrPayFrequencyDescription)
                {
                    case "Weekly":
                        if (vblnPRPAlignedToPP == true)
                        {
                            renmNestPayFrequency = FrequencyType.Weekly;
                        }
                        else
                        {
                            renmNestPayFrequency = FrequencyType.TaxWeekly;
                        }

                        break;

                    case "2-weekly":
                        renmNestPayFrequency = FrequencyType.Fortnightly;
                        break;

                    case "4-weekly":
                        renmNestPayFrequency = FrequencyType.FourWeekly;
                        break;

                    // Any description not listed above, for example "Monthly" or an empty string,
                    // lands here.
                    default:
                        if (vblnPRPAlignedToPP == true)
                        {
                            renmNestPayFrequency = FrequencyType.Monthly;
                        }
                        else
                        {
                            renmNestPayFrequency = FrequencyType.TaxMonthly;
                        }

                        break;
                }
            }
            catch (Exception ex)
            {

                throw ex;
            }



            return blnGetNESTPaymentFrequencyFromDescription;
        }
        #endregion
        #region "CreateSubmissionError"
        /// <summary>
        /// Adds one error row for a submission link with the given code and text. The related-table
        /// value is fixed at intNest, and the row's key is not returned. ClearPreviousErrors later
        /// finds these rows by link key and sets their resubmitted value to 1.
        /// </summary>
        internal bool CreateSubmissionError(int vlngNestSubmissionLink,  string strErrorCode, string strErrorMessage, ref List<clsBLLMessage> rlsBLLError)
        {
            const int intNest = 0;
            bool blnCreateSubmissionError = true;
            clsSubmissionError objSubmissionError = new clsSubmissionError();
            DORVAVO.Datasets.Standard.dstSubmissionError.tblSubmissionErrorDataTable tblSubmissionError = new DORVAVO.Datasets.Standard.dstSubmissionError.tblSubmissionErrorDataTable();
            DORVAVO.Datasets.Standard.dstSubmissionError.tblSubmissionErrorRow drwSubmissionError;

            int intPKJustInserted = 0;
            try
            {
             drwSubmissionError= (DORVAVO.Datasets.Standard.dstSubmissionError.tblSubmissionErrorRow)tblSubmissionError.NewRow();
                // The link key may come from either an employee link or a pay link, since
                // ClearPreviousErrors looks up errors by link key for both kinds.
                drwSubmissionError.lngFKSubmissionLink = vlngNestSubmissionLink;
                drwSubmissionError.lngenmRelatedTable = intNest; 
                drwSubmissionError.strErrorCode = strErrorCode;
                drwSubmissionError.strErrorMessage = strErrorMessage;
                blnCreateSubmissionError = objSubmissionError.SaveRow(drwSubmissionError, ref intPKJustInserted, ref rlsBLLError);


            }
            catch (Exception ex)
            {

                throw ex;
            }

            return blnCreateSubmissionError;
        }
        #endregion

        #region"SelectNestSubmissionEmployeeLink"
        /// <summary>
        /// Finds the link key for an employee within a transaction. When no row matches, the output
        /// is left as passed while the query's success flag is still returned, so callers detect
        /// "not found" by the key staying at its starting value.
        /// </summary>
        internal bool SelectNestSubmissionEmployeeLink(int vlngPKNestTransaction, int vlngPKEmployee, ref int rlngPKNestSubmissionEmployeeLink)
        {
            bool blnSelectNestSubmissionEmployeeLink = true;
            clsDynamicSQL clsDynamicSQL = new clsDynamicSQL();

            string strQry = "";
            DataTable dtbResults = new DataTable();
            try
            {
                strQry = " SELECT lngPKNestSubmissionEmployeeLink from tblNestSubmissionEmployeeLink" +
                       "         where lngFKNestTransaction =" + vlngPKNestTransaction + " and lngFKEmployee = " + vlngPKEmployee;

                blnSelectNestSubmissionEmployeeLink = clsDynamicSQL.GetDynamicSQL(ref dtbResults, strQry);
                // The count check keeps an empty result from being read.
                if (dtbResults.Rows.Count > 0)
                {
                    DataRow drwIndividualInvestment = dtbResults.Rows[0];

                    rlngPKNestSubmissionEmployeeLink = drwIndividualInvestment.Field<int>("lngPKNestSubmissionEmployeeLink");
                }



            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSelectNestSubmissionEmployeeLink;
        }
        #endregion

        #region"SelectNestSubmissionPayLink"
        /// <summary>
        /// Runs the same lookup for pay links, putting the result into a parameter named for
        /// employee links. It reads the first row directly, so a match is expected to exist.
        /// </summary>
        internal bool SelectNestSubmissionPayLink(int vlngPKNestTransaction, int vlngPKPay, ref int rlngPKNestSubmissionEmployeeLink)
        {
            bool blnSelectNestSubmissionPayLLink = true;
            clsDynamicSQL clsDynamicSQL = new clsDynamicSQL();

            string strQry = "";
            DataTable dtbResults = new DataTable();
            try
            {
                strQry = " SELECT lngPKNestSubmissionPayLink from tblNestSubmissionPayLink" +
                       "         where lngFKNestTransaction =" + vlngPKNestTransaction + " and lngFKPay = " + vlngPKPay;

                blnSelectNestSubmissionPayLLink = clsDynamicSQL.GetDynamicSQL(ref dtbResults, strQry);
                DataRow drwNestSubmissionPayLID = dtbResults.Rows[0];

                rlngPKNestSubmissionEmployeeLink = drwNestSubmissionPayLID.Field<int>("lngPKNestSubmissionPayLink");


            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSelectNestSubmissionPayLLink;
        }
        #endregion

        #region "ClearPreviousErrors"
        /// <summary>
        /// Marks every submission error attached to the transaction's employee links and pay links
        /// by reloading each error as a typed row and setting its resubmitted value to 1. GetStatus
        /// calls this before sending a new status request. The return value comes from the last
        /// query or update performed; with no links or no errors it stays true.
        /// </summary>
        internal bool ClearPreviousErrors(int vlngPKNestTransaction, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnClearPreviousErrors = true;
            clsDynamicSQL clsDynamicSQL = new clsDynamicSQL();
            string strQry = "";
            DataTable dtbResults = new DataTable();
            clsNestSubmissionEmployeeLink clsNestSubmissionEmployeeLink = new clsNestSubmissionEmployeeLink();
            dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkDataTable dtbNestSubmissionEmployeeLink = new dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkDataTable();
            clsSubmissionError clsSubmissionError = new clsSubmissionError();
            DORVAVO.Datasets.Standard.dstSubmissionError.tblSubmissionErrorRow drwSubmissionError;
            clsNestSubmissionPayLink clsNestSubmissionPayLink = new clsNestSubmissionPayLink();
            dstNestSubmissionPayLink.tblNestSubmissionPayLinkDataTable dtbNestSubmissionPayLink = new dstNestSubmissionPayLink.tblNestSubmissionPayLinkDataTable();
            try
            {
                clsNestSubmissionEmployeeLink.GetRowsByFKNestTransaction(vlngPKNestTransaction,ref dtbNestSubmissionEmployeeLink);
              

                foreach (dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow drwNestSubmissionEmployeeLink in dtbNestSubmissionEmployeeLink.Rows)
                {
                    // The query selects only error rows for this link key; each returned key is
                    // then reloaded as a typed row so that UpdateRow can save it.
                    strQry = " SELECT lngPKSubmissionError,lngFKSubmissionLink,lngenmResubmitted from tblSubmissionError" +
                                               "         where lngFKSubmissionLink =" +drwNestSubmissionEmployeeLink.lngPKNestSubmissionEmployeeLink;

                    blnClearPreviousErrors = clsDynamicSQL.GetDynamicSQL(ref dtbResults, strQry);

                    foreach (System.Data.DataRow drwSubmissionErrorResults in dtbResults.Rows)
                    {
                        DORVAVO.Datasets.Standard.dstSubmissionError.tblSubmissionErrorDataTable dtbSubmissionError = new DORVAVO.Datasets.Standard.dstSubmissionError.tblSubmissionErrorDataTable();

                        clsSubmissionError.GetSubmissionErrorRow(drwSubmissionErrorResults.Field<int>("lngPKSubmissionError"), ref dtbSubmissionError);

                        drwSubmissionError = (DORVAVO.Datasets.Standard.dstSubmissionError.tblSubmissionErrorRow)dtbSubmissionError.Rows[0];

                        // Setting 1 is the only change made; the error rows themselves are kept.
                        drwSubmissionError.lngenmResubmitted = 1;

                        blnClearPreviousErrors = clsSubmissionError.UpdateRow(drwSubmissionError, ref rlsBLLError);
                    }
                }

                // Pay links are handled the same way after employee links, using the same flag and
                // the same results table.
                clsNestSubmissionPayLink.GetRowsByFKNestTransaction(vlngPKNestTransaction, ref dtbNestSubmissionPayLink);


                foreach (dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow drwNestSubmissionPayLink in dtbNestSubmissionPayLink.Rows)
                {
                    strQry = " SELECT lngPKSubmissionError,lngFKSubmissionLink,lngenmResubmitted from tblSubmissionError" +
                                               "         where lngFKSubmissionLink =" + drwNestSubmissionPayLink.lngPKNestSubmissionPayLink;

                    blnClearPreviousErrors = clsDynamicSQL.GetDynamicSQL(ref dtbResults, strQry);

                    foreach (System.Data.DataRow drwSubmissionErrorResults in dtbResults.Rows)
                    {
                        DORVAVO.Datasets.Standard.dstSubmissionError.tblSubmissionErrorDataTable dtbSubmissionError = new DORVAVO.Datasets.Standard.dstSubmissionError.tblSubmissionErrorDataTable();

                        clsSubmissionError.GetSubmissionErrorRow(drwSubmissionErrorResults.Field<int>("lngPKSubmissionError"), ref dtbSubmissionError);

                        drwSubmissionError = (DORVAVO.Datasets.Standard.dstSubmissionError.tblSubmissionErrorRow)dtbSubmissionError.Rows[0];

                        drwSubmissionError.lngenmResubmitted = 1;

                        blnClearPreviousErrors = clsSubmissionError.UpdateRow(drwSubmissionError, ref rlsBLLError);
                    }
                }
            }
            catch (Exception ex)
            {

                throw ex;
            }



            return blnClearPreviousErrors;
        }

        /// <summary>
        /// Flags previous errors for every transaction row that shares the acknowledgement id, not
        /// just the first. The flag returned is the one from the last transaction processed, and it
        /// stays true when the lookup finds nothing.
        /// </summary>
        internal bool ClearPreviousErrorsByAckID(int vlngAcknowledgementID, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnClearPreviousErrors = true;
            DataTable dtbNSRows = new DataTable();
            
            try
            {
                if (SelectNestTransactionDataTable(vlngAcknowledgementID, ref dtbNSRows))
                {
                    
                    foreach (System.Data.DataRow drwNSRows in dtbNSRows.Rows)
                    {
                        blnClearPreviousErrors = ClearPreviousErrors(drwNSRows.Field<int>("lngPKNestTransaction"), ref rlsBLLError);
                    }
                }
            }
            catch (Exception ex)
            {

                throw ex;
            }



            return blnClearPreviousErrors;
        }
        #endregion

        #region "ReturnEmployeeListForNestTransaction"
        /// <summary>
        /// Appends the employee key of every link on the transaction to the caller's list without
        /// clearing it first, so a reused list accumulates keys. The method returns true unless an
        /// exception is rethrown.
        /// </summary>
        internal bool ReturnEmployeeListForNestTransaction(int vlngPKNestTransaction, ref List<int> rlsEmployees, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnReturnEmployeeListForNestTransaction = true;
            clsNestSubmissionEmployeeLink clsNestSubmissionEmployeeLink = new clsNestSubmissionEmployeeLink();
            dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkDataTable dtbNestSubmissionEmployeeLink = new dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkDataTable();
            try
            {
                clsNestSubmissionEmployeeLink.GetRowsByFKNestTransaction(vlngPKNestTransaction, ref dtbNestSubmissionEmployeeLink);
                foreach (dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow drwNestSubmissionEmployeeLink in dtbNestSubmissionEmployeeLink)
                {
                    rlsEmployees.Add(Convert.ToInt32(drwNestSubmissionEmployeeLink.lngFKEmployee));
                }

            }
            catch (Exception ex)
            {

                throw ex;
            }


            return blnReturnEmployeeListForNestTransaction;
        }
        #endregion

        #region "HandleStatusCodeError"
        /// <summary>
        /// Turns a web error into message text. Unless the exception text equals the timeout text,
        /// the response is passed to the error-handling helper, whose result goes into strMessage
        /// and is added as an error for the company. A timeout adds a fixed message and returns
        /// false, leaving strMessage unchanged. Callers in this class pass an empty company name.
        /// </summary>
        internal bool HandleStatusCodeError(WebException vwebex, string strCompanyName, ref string strMessage, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnHandleStatusCodeError = true;
            try
            {
                if (vwebex.Message != "The operation has timed out")
                {
                    HttpWebResponse httpResponse = vwebex.Response as HttpWebResponse;
                    clsErrorHanding clsErrorHanding = new clsErrorHanding();
                    // The helper reads the response to build strMessage, which the callers then
                    // store on the transaction row.
                    clsErrorHanding.GetMessageFromHttpWebResponse(httpResponse, ref strMessage);

                    rlsBLLError.Add(new clsBLLMessage("", strCompanyName, strMessage, clsEnum.enmMessageType.Error));
                }
                else
                {
                    blnHandleStatusCodeError = false;
                    rlsBLLError.Add(new clsBLLMessage("", strCompanyName, "Connection to the NEST Server has timed out.", clsEnum.enmMessageType.Error));

                }
            }
            catch (Exception ex)
            {

                throw ex;
            }


            return blnHandleStatusCodeError;
        }
        #endregion

        /// <summary>
        /// Only one exact message text maps to Pending. Every other text, including an empty one,
        /// maps to Failed. The comparison is exact and case-sensitive, and the method always
        /// returns true.
        /// </summary>
        internal bool GetStatusFromFailedMessage(string vstrMessage, ref GalneRen.Pensions.Enums.NESTSubmissionStatus renmNESTSubmissionStatus)
        {
            bool blnGetStatusFromFailedMessage = true;
            try
            {
                if (vstrMessage == "User Name or Pasword is Invalid.")
                {
                    renmNESTSubmissionStatus = NESTSubmissionStatus.Pending;
                }
                else
                {
                    renmNESTSubmissionStatus = NESTSubmissionStatus.Failed;
                }

            }
            catch (Exception ex)
            {

                throw ex;
            }



            return blnGetStatusFromFailedMessage;

        }
        #region"ProcessErrorXML"
        /// <summary>
        /// Reads the body of an error reply and deserializes it as the service's error document.
        /// For each message entry it builds a line from the unique record identifier, the first
        /// error's code, the attribute name and the first error's text. Each line is added as an
        /// error, and the lines are joined, each with a leading space, into the text stored on a
        /// new failed transaction. Example: two entries store " line1 line2".
        /// </summary>
        public bool ProcessErrorXML(WebException vwebex, int vintNESTSubmissionType, int vlngPKCompany, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnProcessErrorXML = true;

            string sXml = string.Empty;

            string strError = "";
            string strMessage = "";

            try
            {
                // The using block disposes the response, so the exception's response cannot be
                // read again after this method returns.
                using (HttpWebResponse response = (HttpWebResponse)vwebex.Response)
                {
                    UTF8Encoding encoding = new UTF8Encoding();
                    using (StreamReader sr = new StreamReader(response.GetResponseStream(), encoding))
                    {
                        sXml = sr.ReadToEnd();

                        XmlSerializer serializer = new XmlSerializer(typeof(ErrorResponse));
                        TextReader reader = new StringReader(sXml);

                        ErrorResponse objErrorResponse = new ErrorResponse();
                        objErrorResponse = (ErrorResponse)serializer.Deserialize(reader);

                        foreach (ErrorInfoType objErrorInfoType in objErrorResponse.Messages)
                        {
                            string strUniqueRecordIdentifier = "Unique Record Identifier: " + objErrorInfoType.UniqueRecordIdentifier;
                            string strErrorCode = "Error Code: " + objErrorInfoType.Error[0].ErrorCode;
                            string strAttributeName = "Attribute Name: " + objErrorInfoType.AttributeName;

                            strError = strUniqueRecordIdentifier + " " + strErrorCode + " " + strAttributeName + " " + objErrorInfoType.Error[0].ErrorMessage;

                            rlsBLLError.Add(new clsBLLMessage(strError, clsEnum.enmMessageType.Error));
                            strMessage = strMessage + " " + strError;
                        }


                        // A new failed row is written with HTTP code 0 and submission type 2,
                        // regardless of the submission type passed in.
                        InsertErrorWebExceptionNestTransaction(0, vlngPKCompany, 2, strMessage, ref rlsBLLError);


                    }
                }
            }
            catch (Exception ex)
            {


                throw ex;
            }



            return blnProcessErrorXML;
        }
        #endregion


        #region "GetPaymentDueDate"
        /// <summary>
        /// Returns the payment due date from the contribution schedule stored for the company and
        /// the given PRP start and end dates. This happens only when the company has more than one
        /// auto-enrolment group. With no groups or one group, a failed group lookup, or no matching
        /// schedule, it returns false and leaves the date as passed. The first matching schedule
        /// row is used.
        /// </summary>
        internal bool GetPaymentDueDate(System.DateTime vdtmPRPStart, System.DateTime vdtmPRPEnd, int vlngFKCompany, ref System.DateTime rdtmPaymentDueDate)
        {

            bool blnGetPaymentDueDate = true;

            clsAEGroup clsAEGroup = new clsAEGroup();
            DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupDataTable dtbAEGroup = new DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupDataTable();

            clsNESTContributionSchedule clsNESTContributionSchedule = new clsNESTContributionSchedule();
            DORVAVO.Datasets.Standard.dstNESTContributionSchedule.tblNESTContributionScheduleDataTable dtbNESTContributionSchedule = new DORVAVO.Datasets.Standard.dstNESTContributionSchedule.tblNESTContributionScheduleDataTable();


            try
            {

                if (clsAEGroup.GetRowsByFKCompany(vlngFKCompany, ref dtbAEGroup))
                {
                    // A single group is treated the same as no groups, so only companies with two
                    // or more groups get a date.
                    if (dtbAEGroup.Rows.Count > 1)
                    {
                        if (clsNESTContributionSchedule.GetContributionScheduleByPRPAndCompany(vlngFKCompany, vdtmPRPStart, vdtmPRPEnd, ref dtbNESTContributionSchedule))
                        {
                            DORVAVO.Datasets.Standard.dstNESTContributionSchedule.tblNESTContributionScheduleRow drwContributionSchedule = (DORVAVO.Datasets.Standard.dstNESTContributionSchedule.tblNESTContributionScheduleRow)dtbNESTContributionSchedule.Rows[0];
                            rdtmPaymentDueDate = drwContributionSchedule.dtmPaymentDue;
                        }
                        else
                        {
                            blnGetPaymentDueDate = false;
                        }
                    }
                    else
                    {
                        blnGetPaymentDueDate = false;
                    }
                }
                else
                {
                    blnGetPaymentDueDate = false;
                }

            }
            catch (Exception ex)
            {

                throw ex;
            }



            return blnGetPaymentDueDate;

        }
        #endregion

        #region"GetContributionRatesFromXML"
        /// <summary>
        /// Takes the employee and employer rates from the group's first, second or steady-state
        /// phase, depending on where the date falls against the phase-2 and phase-3 start dates.
        /// Each boundary date belongs to the later phase. With relief at source, the employee rate
        /// is cut by a fifth while the employer rate is unchanged. The method returns true on every
        /// path.
        /// </summary>
        public bool GetContributionRatesFromXML(CSDGroupInfoType objGroup, DateTime dtmDate, bool blnReliefAtSource, ref Double rdblEE, ref Double rdblER)
        {
            bool blnGetContributionRatesFromXML = true;
            try
            {
                if (dtmDate < AEPhasingDates.dtmPhase2Start)
                {
                    rdblEE = (double)objGroup.ContributionDetails.ContributionRateForFirstPhase.EmployeeContribution;
                    rdblER = (double)objGroup.ContributionDetails.ContributionRateForFirstPhase.EmployerContribution;
                    if (blnReliefAtSource == true)
                    {

                        // Example: an employee rate of 5 becomes 5 - 5 × 0.2 = 4; the same
                        // reduction is applied in each of the three phases.
                        rdblEE = rdblEE - (rdblEE * 0.2);
                    }
                }
                else if (dtmDate >= AEPhasingDates.dtmPhase2Start && dtmDate < AEPhasingDates.dtmPhase3Start)
                {
                    rdblEE = (double)objGroup.ContributionDetails.ContributionRateForSecondPhase.EmployeeContribution;
                    rdblER = (double)objGroup.ContributionDetails.ContributionRateForSecondPhase.EmployerContribution;
                    if (blnReliefAtSource == true)
                    {

                        rdblEE = rdblEE - (rdblEE * 0.2);
                    }
                }
                else if (dtmDate >= AEPhasingDates.dtmPhase3Start)
                {
                    rdblEE = (double)objGroup.ContributionDetails.ContributionRateForSteadyStatePhase.EmployeeContribution;
                    rdblER = (double)objGroup.ContributionDetails.ContributionRateForSteadyStatePhase.EmployerContribution;
                    if (blnReliefAtSource == true)
                    {

                        rdblEE = rdblEE - (rdblEE * 0.2);
                    }
                }
            }
            catch (Exception ex)
            {

                throw ex;
            }


            return blnGetContributionRatesFromXML;
        }
        #endregion



    }
}
