/*
 * Runs the intermediary side of the Pension Sync API: it creates the intermediary with a scope
 * list built from company pension schemes, posts a scope or credentials for one scheme, requests
 * an SMT authorisation address, and downloads worker instruction updates. Each submission follows
 * the same order: choose the sandbox or live host, create a transaction row, serialize the request
 * to XML, send it through clsPensionSyncHelper, save the transaction, read the response, then set
 * the row's status and update it. The rlsBLLError list, passed by reference, carries messages back
 * to the caller and also decides whether a transaction is marked failed. Three lookup methods turn
 * beneficiary type names or keys into destination codes, and intermediary creation uses them to
 * build its scope entries.
 */
using BRASAVEL;
using DORVAVO.Datasets.Extended;
using DORVAVO.Datasets.Standard;
using NorteTor.PensionSync;
using GalneRen.Pensions.Enums;
using GalneRen.Pensions.EnumConversion;
using System;
using System.Collections.Generic;
using System.IO;
using System.Xml;
using System.Xml.Serialization;

namespace NorteTor.PensionSync
{
    public partial class clsPensionSync
    {

        /// <summary>
        /// Builds one scope entry per company pension scheme that has a scheme reference and
        /// appends a fixed scope for the intermediary itself. It posts the whole set as XML to
        /// create the intermediary and stores the returned intermediary id as an account. When
        /// registration rows can't be read it returns false and leaves a registration error in
        /// rlsBLLError. Exceptions are rethrown. When a request is made, the value returned is the
        /// last one assigned to blnSuccess, which is the result of the transaction row update, so
        /// callers should also inspect rlsBLLError.
        /// </summary>
        public bool SubmitCreateIntermediaryToPensionSync(int vintPKCompany, ref List<clsBLLMessage> rlsBLLError)
        {
            //This methods first sets up the new inermediary account for use with the Pension Sync API. Then sets employer scope and destination scope.

            //Variables for creation of Intermediary.
            bool blnSuccess = true;
            string strURL = "";
            // Filled by reference with the raw response body, which is deserialized only after a
            // successful request.
            string strHttpResponse = "";

            //Url will be https://api.pensionsync.com/api/admin/intermediary/ for production.
            //For testing we will use the sandbox url. This can be edited to live if required.

            StringWriter sw = new StringWriter();
            // The XmlWriter writes into sw; a StringWriter reports UTF-16, so the XML declaration
            // it produces names utf-16 until it is relabelled after serialization.
            XmlWriter xwTextWriter = XmlWriter.Create(sw);
            // strURL is still empty at this point, so the serializer's default namespace is the
            // empty string; the host is chosen later and is not part of the XML.
            XmlSerializer xsSerializer = new XmlSerializer(typeof(clsIntermediaryRequest), strURL);
            XmlSerializerNamespaces xmlns = new XmlSerializerNamespaces();

            clsBLLMessage objBLLMessage = new clsBLLMessage();
            clsScope objScope = new clsScope();
            List<clsScope> rdlsScope = new List<clsScope>();

            clsIntermediaryRequest objSerial = new clsIntermediaryRequest();
            clsIntermediaryResponse objDeserial = new clsIntermediaryResponse();

            clsRegistration objRegistration = new clsRegistration();
            dstRegistration.tblRegistrationDataTable dtRegistration = new dstRegistration.tblRegistrationDataTable();

            clsPensionFund objPensionFund = new clsPensionFund();
            // Filled by GetCompanyPensionSyncScope; each row it returns supplies a scheme
            // reference and a beneficiary type name for one scope entry.
            dstxCompanyPensionSyncScope.vwSelectCompanyPensionSyncScopeWhereRequiredDataTable dtCompanyPensionSyncScope = new dstxCompanyPensionSyncScope.vwSelectCompanyPensionSyncScopeWhereRequiredDataTable();

            dstPensionSyncTransaction.tblPensionSyncTransactionDataTable dtPensionSyncTransaction = new DORVAVO.Datasets.Standard.dstPensionSyncTransaction.tblPensionSyncTransactionDataTable();
            // The detached row is passed by reference to CreatePensionSyncTransaction,
            // SavePensionSyncTransaction and UpdateRow in that order, so all three work on the
            // same row object.
            dstPensionSyncTransaction.tblPensionSyncTransactionRow drPensionSyncTransaction = (dstPensionSyncTransaction.tblPensionSyncTransactionRow)dtPensionSyncTransaction.NewRow();

            clsPensionSyncHelper objPensionSyncHelper = new clsPensionSyncHelper();
            clsPensionSyncTransaction objPensionSyncTransaction = new clsPensionSyncTransaction();

            clsAccount objAccount = new clsAccount();

            dstCredential.tblCredentialDataTable dtCredential = new DORVAVO.Datasets.Standard.dstCredential.tblCredentialDataTable();
            // Detached credential and account rows only carry the values SaveDBAccount writes
            // after the intermediary is created; nothing reads them before then.
            dstCredential.tblCredentialRow drCredential = (dstCredential.tblCredentialRow)dtCredential.NewRow();

            dstAccount.tblAccountDataTable dtAccount = new dstAccount.tblAccountDataTable();
            dstAccount.tblAccountRow drAccount = (dstAccount.tblAccountRow)dtAccount.NewRow();

            GalneRen.clsGeneric objGeneric = new GalneRen.clsGeneric();

            BRASAVEL.clsConfiguration objConfiguration = new BRASAVEL.clsConfiguration();
            //Implemented for sanbox/live.

            try
            {
                //Get registration details required from database.
                blnSuccess = objRegistration.GetRegistrationRows(ref dtRegistration);

                //Only start process if registration exists.
                if (blnSuccess == true)
                {
                    //Get employers and associated pensions scheme requirements.
                    objPensionFund.GetCompanyPensionSyncScope(ref dtCompanyPensionSyncScope);

                    //Add the intermediary name.
                    objSerial.strName = dtRegistration[0].strRegistrationCompany;

                    //Process each pension scheme and its associated destination.
                    foreach (dstxCompanyPensionSyncScope.vwSelectCompanyPensionSyncScopeWhereRequiredRow dr in dtCompanyPensionSyncScope.Rows)
                    {
                        //Scheme reference must have a value
                        if (dr.strSchemeRef != "")
                        {
                            // Each qualifying scheme gets a fresh clsScope, so no list entry
                            // shares an object with another. Rows whose scheme reference is empty
                            // are skipped, and the employer id sent is the scheme reference.
                            objScope = new clsScope();
                            objScope.strEmployerId = dr.strSchemeRef;
                            //Destination id is provided by us. Get this from our beneficiary type table.
                            objScope.strDestinationId = this.GetPensionSyncDestinationFromBeneficiaryType(dr);
                            // The destination id comes from the row's beneficiary type name. A
                            // name outside the five mapped ones yields an empty destination id,
                            // and the entry is still added.
                            rdlsScope.Add(objScope);
                        }
                    }

                    //Add to TALMEVIK to test on the POST request for creation.
                    objScope = new clsScope();
                    // GetIntermediaryId fills this string by reference. Its boolean result is not
                    // read here, so the extra scope carries whatever the string holds after the
                    // call.
                    string strIntermediaryId = "";
                    this.GetIntermediaryId(ref strIntermediaryId);
                    objScope.strEmployerId = strIntermediaryId;
                    // A fixed destination id is paired with the intermediary id as employer id, so
                    // this entry does not depend on any company scheme rows.
                    objScope.strDestinationId = "PPP";
                    rdlsScope.Add(objScope);

                    // The array is taken after all entries are added, so the request lists the
                    // scheme scopes first, in row order, and the intermediary scope last.
                    objSerial.arrScope = rdlsScope.ToArray();

                    // The transaction record is created before anything is sent and is recorded as
                    // an Intermediary submission against the admin destination.
                    if (blnSuccess == true)
                    {
                        // Create POST HTTP Request to Pension Sync
                        blnSuccess = this.CreatePensionSyncTransaction(PensionSyncDestination.PensionSyncAdmin, PensionFileSubmissionType.None, PensionSyncSubmissionType.Intermediary, "https://api.pensionsync.com/api/admin/intermediary/", ref drPensionSyncTransaction);

                        //Get URL Correct for either sandbox or live.
                        if (objGeneric.IsTalmevikDeveloper() && objConfiguration.GetFeatureSet() == GalneRen.Generic.Enums.FeatureSet.Development)
                        {
                            // The sandbox host is chosen only when the developer check passes and
                            // the configured feature set is also Development; every other
                            // combination uses the live host.
                            strURL = "https://sandboxapi.pensionsync.com/api/admin/intermediary/";
                        }
                        else
                        {
                            strURL = "https://api.pensionsync.com/api/admin/intermediary/";
                        }
                        // Registering an empty prefix with an empty namespace stops XmlSerializer
                        // from writing its default xsi and xsd namespace declarations on the root
                        // element.
                        xmlns.Add("", "");

                        // Serializing through xwTextWriter fills sw, which the next line reads.
                        xsSerializer.Serialize(xwTextWriter, objSerial, xmlns);
                        // Replace rewrites every occurrence of utf-16 in the text, including the
                        // declaration's encoding label, so the body sent declares utf-8 while its
                        // characters stay unchanged.
                        string strSerializedXMLString = sw.ToString().Replace("utf-16", "utf-8");

                        // Create POST HTTP Request to Pension Sync
                        blnSuccess = objPensionSyncHelper.SubmitPensionSyncRequest(strURL, "POST", strSerializedXMLString, "application/xml", "TALMEVIK Account: " + objSerial.strName, ref strHttpResponse, ref rlsBLLError);

                        // Only a successful request leads to saving the transaction and reading
                        // the response; either way, the status block below still runs.
                        if (blnSuccess == true)
                        {
                            // The key is read from the transaction row and passed by reference, so
                            // SavePensionSyncTransaction receives the row's current key.
                            int intPensionSyncTransactionPK = drPensionSyncTransaction.lngPKPensionSyncTransaction;
                            //Save successful request and response.
                            blnSuccess = this.SavePensionSyncTransaction(vintPKCompany, ref intPensionSyncTransactionPK, ref drPensionSyncTransaction, ref rlsBLLError);

                            #region De-serialize XML response
                            // A separate serializer is used for the response type. The body must
                            // be XML that matches clsIntermediaryResponse, or Deserialize throws
                            // and the catch below rethrows it.
                            XmlSerializer xs2 = new XmlSerializer(typeof(clsIntermediaryResponse));
                            using (TextReader tr = new StringReader(strHttpResponse))
                            {
                                objDeserial = (clsIntermediaryResponse)xs2.Deserialize(tr);

                                // Set the credential username and password to blank as they are not required for IntermediaryCreation.
                                // This is delibrate for future use of Services.
                                drCredential.strUsername = "";
                                // The credential fields are written empty on purpose, so only the
                                // account row's type and identifier carry data for this account.
                                drCredential.strPassword = "";

                                // Set the 'account' type as API Admin (3) and set the identifier (url) to what is stored in db.
                                drAccount.lngenmAccountType = (int)GalneRen.Payroll.Enums.AccountType.PensionSync;
                                // The intermediary id returned in the response becomes the stored
                                // account identifier, with the account type set to PensionSync.
                                drAccount.strIdentifier = objDeserial.strIntermediaryId;

                                // Save it all to db
                                if (objAccount.SaveDBAccount(drCredential, drAccount, ref rlsBLLError) == false)
                                {
                                    // A failed account save is reported under the
                                    // CreateIntermediary location even though the request itself
                                    // succeeded, and that message then marks the transaction
                                    // Failed below.
                                    blnSuccess = false;
                                    objBLLMessage.MessageDescription = "Error saving Intermediary account.";
                                    objBLLMessage.MessageLocation = "CreateIntermediary";
                                    objBLLMessage.MessageTitle = "Error on save";
                                    objBLLMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                                    rlsBLLError.Add(objBLLMessage);
                                }
                            }
                            #endregion

                        }
                        #region Process Response and Update DB with Status

                        // Status depends only on whether rlsBLLError holds any message, including
                        // any the caller passed in, so a list that arrives non-empty marks this
                        // transaction Failed. For example, with two messages the stored text reads
                        // "2 errors validation errors encountered during processing."
                        if (rlsBLLError.Count > 0)
                        {
                            drPensionSyncTransaction.lngenmStatus = (int)GalneRen.Payroll.Enums.SubmissionStatus.Failed;
                            drPensionSyncTransaction.strErrorCode = "Validation Error";
                            drPensionSyncTransaction.strErrorMessage = rlsBLLError.Count.ToString() + " errors validation errors encountered during processing.";
                        }
                        else
                        {
                            // On success the row records HTTP 200 and 100 percent complete as
                            // fixed values rather than values read from the response, and it
                            // clears the stage and status text.
                            drPensionSyncTransaction.lngenmStatus = (int)GalneRen.Payroll.Enums.SubmissionStatus.Successful;
                            drPensionSyncTransaction.lngHttpStatusCode = 200;
                            drPensionSyncTransaction.lngPercentageComplete = 100;
                            drPensionSyncTransaction.strPensionSyncStage = "";
                            drPensionSyncTransaction.strPensionSyncStatus = "";
                        }

                        // The modified time and the final row update run whether the request
                        // succeeded or failed, as long as registration rows were found.
                        drPensionSyncTransaction.dtmDateModified = DateTime.Now;
                        blnSuccess = objPensionSyncTransaction.UpdateRow(drPensionSyncTransaction, ref rlsBLLError);
                        #endregion
                    }
                }
                else
                {
                    // Reached when GetRegistrationRows returns false: no scope is built, no
                    // request is sent and no transaction row is written.
                    objBLLMessage.MessageDescription = "Unable to create Pension Sync submission for Intermediary setup. Product must be registered in order to create account.";
                    objBLLMessage.MessageLocation = "Intermediary Submission";
                    objBLLMessage.MessageTitle = "Pension Sync Submission Error";
                    objBLLMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                    rlsBLLError.Add(objBLLMessage);
                }
            }
            catch (Exception e)
            {
                // The flag is set, but the exception is rethrown at once, so this value never
                // reaches the return.
                blnSuccess = false;
                throw e;
            }
            // Holds the last value assigned to blnSuccess, which is the transaction row update on
            // every path that sent a request.
            return blnSuccess;
        }

        /// <summary>
        /// Maps a beneficiary name to a three-letter destination code by exact, case-sensitive
        /// comparison against five names. Any other text, including a name that differs only in
        /// case or spacing, returns an empty string. A null argument also falls to the default
        /// case, because a C# switch on a string compares null without throwing.
        /// </summary>
        public string GetPensionSyncDestinationFromBeneficiaryName(string vstrBeneficiaryName)
        {
            string strDestination;

            switch (vstrBeneficiaryName)
            {
                case "Legal & General":
                    strDestination = "LGS";
                    break;
                case "People's Pension":
                    strDestination = "TPP";
                    break;
                case "Aviva":
                    strDestination = "AVC";
                    break;
                case "NOW:Pensions":
                    strDestination = "NOW";
                    break;
                case "Smart Pensions":
                    strDestination = "SMP";
                    break;
                default:
                    strDestination = "";
                    break;
            }

            return strDestination;
        }

        /// <summary>
        /// A thin wrapper that passes a scope row's beneficiary type name to the name mapping;
        /// intermediary creation uses it to fill each scope's destination id.
        /// </summary>
        private string GetPensionSyncDestinationFromBeneficiaryType(dstxCompanyPensionSyncScope.vwSelectCompanyPensionSyncScopeWhereRequiredRow vdrCompanyPensionSyncSope)
        {
            string strDestination = this.GetPensionSyncDestinationFromBeneficiaryName(vdrCompanyPensionSyncSope.strBeneficiaryType);

            return strDestination;
        }

        /// <summary>
        /// Loads the beneficiary type row for the key, maps its name to a three-letter code, and
        /// passes that code to clsEnumConversion, which sets the result by reference. If the row
        /// lookup returns false, the method returns an empty string without calling the converter.
        /// </summary>
        public string GetPensionSyncDestinationCodeFromBeneficiaryTypePK(int vlngPKBeneficiaryType)
        {
            // id is getting the destination code from the pk of the Beneficiary Type that the PensionSync destination is in
            GalneRen.Pensions.EnumConversion.clsEnumConversion objEC = new GalneRen.Pensions.EnumConversion.clsEnumConversion();
            clsBeneficiaryType objBeneficiaryType = new clsBeneficiaryType();
            dstBeneficiaryType.tblBeneficiaryTypeDataTable dtBeneficiaryType = new dstBeneficiaryType.tblBeneficiaryTypeDataTable();
            dstBeneficiaryType.tblBeneficiaryTypeRow drBeneficiaryType;

            string strPensionSyncDestinationCode = "";
            string strDestination = "";

            try
            {
                if (objBeneficiaryType.GetBeneficiaryTypeRow(vlngPKBeneficiaryType, ref dtBeneficiaryType) == true)
                {
                    // Only the first returned row is used.
                    drBeneficiaryType = (dstBeneficiaryType.tblBeneficiaryTypeRow)dtBeneficiaryType.Rows[0];

                    strDestination = this.GetPensionSyncDestinationFromBeneficiaryName(drBeneficiaryType.strBeneficiaryType);

                    // An unmapped name reaches this call as an empty string; what the converter
                    // then writes is up to clsEnumConversion.
                    objEC.GetPensionSyncDestinationCodeConstantFromDestinationConstant(strDestination, ref strPensionSyncDestinationCode);
                }
            }
            catch (Exception e)
            {
                throw e;
            }
            return strPensionSyncDestinationCode;
        }

        /// <summary>
        /// Returns the beneficiary type name itself for the key, with no mapping to a destination
        /// code. It returns an empty string when the lookup returns false and rethrows any
        /// exception.
        /// </summary>
        public string GetPensionSyncDestinationFromBeneficiaryTypePK(int vlngPKBeneficiaryType)
        {
            GalneRen.Pensions.EnumConversion.clsEnumConversion objEC = new GalneRen.Pensions.EnumConversion.clsEnumConversion();
            clsBeneficiaryType objBeneficiaryType = new clsBeneficiaryType();
            dstBeneficiaryType.tblBeneficiaryTypeDataTable dtBeneficiaryType = new dstBeneficiaryType.tblBeneficiaryTypeDataTable();
            dstBeneficiaryType.tblBeneficiaryTypeRow drBeneficiaryType;

            string strDestination = "";

            try
            {
                if (objBeneficiaryType.GetBeneficiaryTypeRow(vlngPKBeneficiaryType, ref dtBeneficiaryType) == true)
                {
                    drBeneficiaryType = (dstBeneficiaryType.tblBeneficiaryTypeRow)dtBeneficiaryType.Rows[0];

                    strDestination = drBeneficiaryType.strBeneficiaryType;
                }
            }
            catch (Exception e)
            {
                throw e;
            }
            return strDestination;
        }

        /// <summary>
        /// Posts one scope, made of a scheme reference and a destination id, under an existing
        /// intermediary. Through vstrAuthorizationURL it returns any authorization address the
        /// response carries, or an empty string when the response has none. An
        /// AuthorizationNotRequired action adds an Information message to rlsBLLError after the
        /// status is decided, so that message does not mark this transaction failed, but callers
        /// that count messages will see it.
        /// </summary>
        public bool SubmitIntermediaryScopeToPensionSync(int vintPKCompany, string vstrIntermediaryId, string strSchemeRef, string strPensionSyncDestination, ref string vstrAuthorizationURL, ref List<clsBLLMessage> rlsBLLError)
        {
            //This methods checks whether authorization is required for the selected destination.

            bool blnSuccess = true;
            string strURL = "";
            string strHttpResponse = "";

            StringWriter sw = new StringWriter();
            XmlWriter xwTextWriter = XmlWriter.Create(sw);
            // strURL is still empty here, so the serializer's default namespace is empty; this
            // method adds no namespace pair to xmlns.
            XmlSerializer xsSerializer = new XmlSerializer(typeof(clsScopeRequest), strURL);
            XmlSerializerNamespaces xmlns = new XmlSerializerNamespaces();

            clsBLLMessage objBLLMessage = new clsBLLMessage();
            clsScope objScope = new clsScope();
            List<clsScope> rdlsScope = new List<clsScope>();

            clsScopeRequest objSerial = new clsScopeRequest();

            clsScopeResponse objDeserial = new clsScopeResponse();

            dstPensionSyncTransaction.tblPensionSyncTransactionDataTable dtPensionSyncTransaction = new DORVAVO.Datasets.Standard.dstPensionSyncTransaction.tblPensionSyncTransactionDataTable();
            dstPensionSyncTransaction.tblPensionSyncTransactionRow drPensionSyncTransaction = (dstPensionSyncTransaction.tblPensionSyncTransactionRow)dtPensionSyncTransaction.NewRow();

            clsPensionSyncHelper objPensionSyncHelper = new clsPensionSyncHelper();
            clsPensionSyncTransaction objPensionSyncTransaction = new clsPensionSyncTransaction();

            GalneRen.clsGeneric objGeneric = new GalneRen.clsGeneric();

            BRASAVEL.clsConfiguration objConfiguration = new BRASAVEL.clsConfiguration();
            //Implemented for sanbox/live.

            try
            {

                // The employer id and destination id are the request's only fields, and the caller
                // supplies both.
                objSerial.strEmployerId = strSchemeRef;
                objSerial.strDestinationId = strPensionSyncDestination;

                //Get URL Correct for either sandbox or live.
                if (objGeneric.IsTalmevikDeveloper() && objConfiguration.GetFeatureSet() == GalneRen.Generic.Enums.FeatureSet.Development)
                {
                    // The intermediary id is substituted into the path. As elsewhere, the sandbox
                    // host is used only when the developer check passes and the feature set is
                    // Development.
                    strURL = "https://sandboxapi.pensionsync.com/api/admin/intermediary/{IntermediaryId}/scope/".Replace("{IntermediaryId}", vstrIntermediaryId);
                }
                else
                {
                    strURL = "https://api.pensionsync.com/api/admin/intermediary/{IntermediaryId}/scope/".Replace("{IntermediaryId}", vstrIntermediaryId);
                }

                // The transaction row is created with the chosen address and the IntermediaryScope
                // type before the request is sent.
                blnSuccess = this.CreatePensionSyncTransaction(PensionSyncDestination.PensionSyncAdmin, PensionFileSubmissionType.None, PensionSyncSubmissionType.IntermediaryScope, strURL, ref drPensionSyncTransaction);

                // Create POST HTTP Request to Pension Sync
                xsSerializer.Serialize(xwTextWriter, objSerial, xmlns);
                // Relabels the declaration from utf-16 to utf-8 by text replacement, as in
                // intermediary creation.
                string strSerializedXMLString = sw.ToString().Replace("utf-16", "utf-8");

                // The description passed to the helper names the scheme reference, which labels
                // this request.
                blnSuccess = objPensionSyncHelper.SubmitPensionSyncRequest(strURL, "POST", strSerializedXMLString, "application/xml", "Pension Scheme: " + strSchemeRef, ref strHttpResponse, ref rlsBLLError);

                if (blnSuccess == true)
                {
                    // Unlike the other submissions, the key passed to SavePensionSyncTransaction
                    // starts at zero rather than being read from the row.
                    int intPensionSyncTransactionPK = 0;

                    //Save successful request and response.
                    blnSuccess = this.SavePensionSyncTransaction(vintPKCompany, ref intPensionSyncTransactionPK, ref drPensionSyncTransaction, ref rlsBLLError);

                    #region De-serialize XML response
                    XmlSerializer xs2 = new XmlSerializer(typeof(clsScopeResponse));
                    using (TextReader tr = new StringReader(strHttpResponse))
                    {
                        objDeserial = (clsScopeResponse)xs2.Deserialize(tr);
                        // A response without a URL element deserializes to null here. The output
                        // is then set to an empty string, so on this path the caller gets an empty
                        // string rather than null.
                        if (objDeserial.strUrl != null)
                        {
                            vstrAuthorizationURL = objDeserial.strUrl;
                        }
                        else
                        {
                            vstrAuthorizationURL = "";
                        }
                    }
                    #endregion
                }
                #region Process Response and Update DB with Status
                // rlsBLLError is checked before the AuthorizationNotRequired message is added
                // below, so that information message never marks this transaction Failed.
                if (rlsBLLError.Count > 0)
                {
                    drPensionSyncTransaction.lngenmStatus = (int)GalneRen.Payroll.Enums.SubmissionStatus.Failed;
                    drPensionSyncTransaction.strErrorCode = "Validation Error";
                    drPensionSyncTransaction.strErrorMessage = rlsBLLError.Count.ToString() + " errors validation errors encountered during processing.";
                }
                else
                {
                    // An exact, case-sensitive comparison with the action text from the response;
                    // any other action adds no message.
                    if (objDeserial.strAction == "AuthorizationNotRequired")
                    {
                        objBLLMessage = new clsBLLMessage();
                        objBLLMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Information;
                        objBLLMessage.MessageTitle = objDeserial.strAction;
                        objBLLMessage.MessageDescription = "Authorization is not required for this Pension Provider.";
                        objBLLMessage.MessageLocation = "IntermediaryScope";
                        rlsBLLError.Add(objBLLMessage);
                    }

                    drPensionSyncTransaction.lngenmStatus = (int)GalneRen.Payroll.Enums.SubmissionStatus.Successful;
                    drPensionSyncTransaction.lngHttpStatusCode = 200;
                    drPensionSyncTransaction.lngPercentageComplete = 100;
                    drPensionSyncTransaction.strPensionSyncStage = "";
                    // The response action and the authorization address are kept on the
                    // transaction row as its status text and results URI.
                    drPensionSyncTransaction.strPensionSyncStatus = objDeserial.strAction;
                    drPensionSyncTransaction.strResultsURI = vstrAuthorizationURL;
                }

                drPensionSyncTransaction.dtmDateModified = DateTime.Now;
                // Runs on both branches, and the method returns this update's result.
                blnSuccess = objPensionSyncTransaction.UpdateRow(drPensionSyncTransaction, ref rlsBLLError);
                #endregion
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Sends a username and password for one scheme and destination under an intermediary,
        /// using the HTTP verb the caller passes, so the same method can send different verbs to
        /// the same address. The credentials go out as a one-element array, and the response body
        /// is never read.
        /// </summary>
        public bool SubmitIntermediaryCompanyCredentialsToPensionSync(int vintPKCompany, string vstrIntermediaryId, string strSchemeRef, string strPensionSyncDestination, string strHttpAction, string vstrUsername, string vstrPassword, ref List<clsBLLMessage> rlsBLLError)
        {
            //This methods sets the username and password for the specified destination and company.

            bool blnSuccess = true;
            string strURL = "";
            string strHttpResponse = "";

            StringWriter sw = new StringWriter();
            XmlWriter xwTextWriter = XmlWriter.Create(sw);
            XmlSerializer xsSerializer = new XmlSerializer(typeof(clsScopeDestinationCredentialRequest), strURL);
            XmlSerializerNamespaces xmlns = new XmlSerializerNamespaces();

            clsBLLMessage objBLLMessage = new clsBLLMessage();
            clsScope objScope = new clsScope();
            List<clsScope> rdlsScope = new List<clsScope>();

            clsScopeDestinationCredentialRequest objSerial = new clsScopeDestinationCredentialRequest();

            dstPensionSyncTransaction.tblPensionSyncTransactionDataTable dtPensionSyncTransaction = new DORVAVO.Datasets.Standard.dstPensionSyncTransaction.tblPensionSyncTransactionDataTable();
            dstPensionSyncTransaction.tblPensionSyncTransactionRow drPensionSyncTransaction = (dstPensionSyncTransaction.tblPensionSyncTransactionRow)dtPensionSyncTransaction.NewRow();

            clsPensionSyncHelper objPensionSyncHelper = new clsPensionSyncHelper();
            clsPensionSyncTransaction objPensionSyncTransaction = new clsPensionSyncTransaction();
            List<clsDestinationCredentialRequest> rdlsDestinationCredentialRequest = new List<clsDestinationCredentialRequest>();
            clsDestinationCredentialRequest objDestinationCredentialRequest = new clsDestinationCredentialRequest();

            GalneRen.clsGeneric objGeneric = new GalneRen.clsGeneric();

            BRASAVEL.clsConfiguration objConfiguration = new BRASAVEL.clsConfiguration();
            //Implemented for sanbox/live.

            try
            {
                // A single clsDestinationCredentialRequest carries the pair, so the array sent
                // always has exactly one element.
                objSerial.strEmployerId = strSchemeRef;
                objSerial.strDestinationId = strPensionSyncDestination;
                objDestinationCredentialRequest.strUsername = vstrUsername;
                objDestinationCredentialRequest.strPassword = vstrPassword;
                rdlsDestinationCredentialRequest.Add(objDestinationCredentialRequest);
                objSerial.objDestinationCredentials = rdlsDestinationCredentialRequest.ToArray();

                //Get URL Correct for either sandbox or live.

                if (objGeneric.IsTalmevikDeveloper() && objConfiguration.GetFeatureSet() == GalneRen.Generic.Enums.FeatureSet.Development)
                {
                    // Both the intermediary id and the fixed credential type BasicCredentials are
                    // substituted into the path.
                    strURL = "https://sandboxapi.pensionsync.com/api/admin/intermediary/{IntermediaryId}/{CredentialType}/credentials/".Replace("{IntermediaryId}", vstrIntermediaryId).Replace("{CredentialType}", "BasicCredentials");
                }
                else
                {
                    strURL = "https://api.pensionsync.com/api/admin/intermediary/{IntermediaryId}/{CredentialType}/credentials/".Replace("{IntermediaryId}", vstrIntermediaryId).Replace("{CredentialType}", "BasicCredentials");
                }

                // Recorded as an IntermediaryCredentials submission against the chosen address
                // before the request is sent.
                blnSuccess = this.CreatePensionSyncTransaction(PensionSyncDestination.PensionSyncAdmin, PensionFileSubmissionType.None, PensionSyncSubmissionType.IntermediaryCredentials, strURL, ref drPensionSyncTransaction);

                // Create POST HTTP Request to Pension Sync
                xsSerializer.Serialize(xwTextWriter, objSerial, xmlns);
                string strSerializedXMLString = sw.ToString().Replace("utf-16", "utf-8");

                // The description passed to the helper includes the username but not the password;
                // for scheme S1 and user admin it reads "Scheme: S1 | User: admin".
                blnSuccess = objPensionSyncHelper.SubmitPensionSyncRequest(strURL, strHttpAction, strSerializedXMLString, "application/xml", "Scheme: " + strSchemeRef + " | User: " + vstrUsername, ref strHttpResponse, ref rlsBLLError);


                // Only the transaction save depends on a successful request; no response is
                // deserialized.
                if (blnSuccess == true)
                {
                    int intPensionSyncTransactionPK = drPensionSyncTransaction.lngPKPensionSyncTransaction;

                    //Save successful request and response.
                    blnSuccess = this.SavePensionSyncTransaction(vintPKCompany, ref intPensionSyncTransactionPK, ref drPensionSyncTransaction, ref rlsBLLError);

                }
                #region Process Response and Update DB with Status
                // As in the other submissions, any message in the list, including one passed in by
                // the caller, marks the transaction Failed.
                if (rlsBLLError.Count > 0)
                {
                    drPensionSyncTransaction.lngenmStatus = (int)GalneRen.Payroll.Enums.SubmissionStatus.Failed;
                    drPensionSyncTransaction.strErrorCode = "Validation Error";
                    drPensionSyncTransaction.strErrorMessage = rlsBLLError.Count.ToString() + " errors validation errors encountered during processing.";
                }
                else
                {
                    drPensionSyncTransaction.lngenmStatus = (int)GalneRen.Payroll.Enums.SubmissionStatus.Successful;
                    drPensionSyncTransaction.lngHttpStatusCode = 200;
                    drPensionSyncTransaction.lngPercentageComplete = 100;
                    drPensionSyncTransaction.strPensionSyncStage = "";
                    drPensionSyncTransaction.strPensionSyncStatus = "";
                }

                drPensionSyncTransaction.dtmDateModified = DateTime.Now;
                // The method returns this update's result.
                blnSuccess = objPensionSyncTransaction.UpdateRow(drPensionSyncTransaction, ref rlsBLLError);
                #endregion
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Asks the API for an SMT authorisation address for the intermediary by a POST with an
        /// empty body, and returns the address through strSchemeSetupUrl. When no messages are
        /// present, the address is also stored as the transaction's results URI.
        /// </summary>
        public bool GetSchemeManagementToolAuthorisation(int vintPKCompany, string vstrIntermediaryId, ref string strSchemeSetupUrl, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnSuccess = true;
            string strURL = "";
            string strHttpResponse = "";

            StringWriter sw = new StringWriter();
            XmlWriter xwTextWriter = XmlWriter.Create(sw);
            XmlSerializerNamespaces xmlns = new XmlSerializerNamespaces();

            clsBLLMessage objBLLMessage = new clsBLLMessage();

            clsSmtAuthorisationResponse objDeserial = new clsSmtAuthorisationResponse();
            clsScopeDestinationCredentialRequest objSerial = new clsScopeDestinationCredentialRequest();

            dstPensionSyncTransaction.tblPensionSyncTransactionDataTable dtPensionSyncTransaction = new DORVAVO.Datasets.Standard.dstPensionSyncTransaction.tblPensionSyncTransactionDataTable();
            dstPensionSyncTransaction.tblPensionSyncTransactionRow drPensionSyncTransaction = (dstPensionSyncTransaction.tblPensionSyncTransactionRow)dtPensionSyncTransaction.NewRow();

            clsPensionSyncHelper objPensionSyncHelper = new clsPensionSyncHelper();
            clsPensionSyncTransaction objPensionSyncTransaction = new clsPensionSyncTransaction();

            GalneRen.clsGeneric objGeneric = new GalneRen.clsGeneric();

            BRASAVEL.clsConfiguration objConfiguration = new BRASAVEL.clsConfiguration();
            //Implemented for sanbox/live.

            try
            {
                //Run on initial setup and used to check whether the user requires to setup SMT in PensionSync

                //Get URL Correct for either sandbox or live.
                if (objGeneric.IsTalmevikDeveloper() && objConfiguration.GetFeatureSet() == GalneRen.Generic.Enums.FeatureSet.Development)
                {
                    strURL = "https://sandboxapi.pensionsync.com/api/admin/intermediary/{IntermediaryId}/smtAuthorization".Replace("{IntermediaryId}", vstrIntermediaryId);
                }
                else
                {
                    strURL = "https://api.pensionsync.com/api/admin/intermediary/{IntermediaryId}/smtAuthorization".Replace("{IntermediaryId}", vstrIntermediaryId);
                }

                // Recorded as an SmtAuthorisation submission before the request is sent.
                blnSuccess = this.CreatePensionSyncTransaction(PensionSyncDestination.PensionSyncAdmin, PensionFileSubmissionType.None, PensionSyncSubmissionType.SmtAuthorisation, strURL, ref drPensionSyncTransaction);

                //POST with no body
                blnSuccess = objPensionSyncHelper.SubmitPensionSyncRequest(strURL, "POST", "", "application/xml", "SMT Authorisation", ref strHttpResponse, ref rlsBLLError);

                // On success the response is deserialized and its URL copied out. On failure
                // strSchemeSetupUrl keeps the value the caller passed in, since it is a ref
                // parameter.
                if (blnSuccess == true)
                {
                    int intPensionSyncTransactionPK = drPensionSyncTransaction.lngPKPensionSyncTransaction;

                    //Save successful request and response.
                    blnSuccess = this.SavePensionSyncTransaction(vintPKCompany, ref intPensionSyncTransactionPK, ref drPensionSyncTransaction, ref rlsBLLError);

                    #region De-serialize XML response
                    XmlSerializer xs2 = new XmlSerializer(typeof(clsSmtAuthorisationResponse));
                    using (TextReader tr = new StringReader(strHttpResponse))
                    {
                        objDeserial = (clsSmtAuthorisationResponse)xs2.Deserialize(tr);
                    }

                    // Copied after the reader is disposed; the deserialized object is unaffected
                    // by disposing the reader.
                    strSchemeSetupUrl = objDeserial.strURL;
                    #endregion
                }
                #region Process Response and Update DB with Status
                if (rlsBLLError.Count > 0)
                {
                    drPensionSyncTransaction.lngenmStatus = (int)GalneRen.Payroll.Enums.SubmissionStatus.Failed;
                    drPensionSyncTransaction.strErrorCode = "Validation Error";
                    drPensionSyncTransaction.strErrorMessage = rlsBLLError.Count.ToString() + " errors validation errors encountered during processing.";
                }
                else
                {
                    drPensionSyncTransaction.lngenmStatus = (int)GalneRen.Payroll.Enums.SubmissionStatus.Successful;
                    drPensionSyncTransaction.lngHttpStatusCode = 200;
                    drPensionSyncTransaction.lngPercentageComplete = 100;
                    drPensionSyncTransaction.strPensionSyncStage = "";
                    drPensionSyncTransaction.strPensionSyncStatus = "";
                    // The setup address returned to the caller is also recorded as the results
                    // URI.
                    drPensionSyncTransaction.strResultsURI = strSchemeSetupUrl;
                }

                drPensionSyncTransaction.dtmDateModified = DateTime.Now;
                blnSuccess = objPensionSyncTransaction.UpdateRow(drPensionSyncTransaction, ref rlsBLLError);
                #endregion
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Downloads worker change instructions for one employer and destination, applies them to
        /// employees through SaveEmployeeUpdatesFromPensionSync, and stamps the company with the
        /// time of this sync. An empty employer id stops the process with a Not Found error before
        /// any request is sent. A missing intermediary id adds an Intermediary Error message.
        /// Unlike the other submissions, no status or error text is set on the transaction row;
        /// only its modified time changes.
        /// </summary>
        public bool GetWorkerInstructionUpdatesFromPensionSync(int vintPKCompany, string strEmployerId, string strPensionSyncDestination, ref List<clsBLLMessage> rlsBLLError)
        {
            //This method gets and processes the change instructions from Pension Sync.

            bool blnSuccess = true;
            string strIntermediaryId = "";
            string strURL = "";
            string strHttpResponse = "";

            StringWriter sw = new StringWriter();
            XmlWriter xwTextWriter = XmlWriter.Create(sw);
            XmlSerializer xstSerializer = new XmlSerializer(typeof(clsIntermediaryRequest), strURL);
            XmlSerializerNamespaces xmlns = new XmlSerializerNamespaces();

            clsBLLMessage objBLLMessage = new clsBLLMessage();

            // Starts as an empty document and is replaced only when the response body is
            // non-empty.
            PAPDISDocumentType objDeserial = new PAPDISDocumentType();

            dstPensionSyncTransaction.tblPensionSyncTransactionDataTable dtPensionSyncTransaction = new DORVAVO.Datasets.Standard.dstPensionSyncTransaction.tblPensionSyncTransactionDataTable();
            dstPensionSyncTransaction.tblPensionSyncTransactionRow drPensionSyncTransaction = (dstPensionSyncTransaction.tblPensionSyncTransactionRow)dtPensionSyncTransaction.NewRow();

            clsPensionSyncHelper objPensionSyncHelper = new clsPensionSyncHelper();
            clsPensionSyncTransaction objPensionSyncTransaction = new clsPensionSyncTransaction();

            GalneRen.clsGeneric objGeneric = new GalneRen.clsGeneric();

            BRASAVEL.clsConfiguration objConfiguration = new BRASAVEL.clsConfiguration();

            clsCompany objCompany = new clsCompany();
            // Filled by GetCompanyRow. Its first row supplies the company name for messages and
            // receives the last-synced time.
            DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable dtCompany = new DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable();
            try
            {
                // The intermediary id is looked up here rather than passed in, and the whole
                // process depends on finding it.
                blnSuccess = this.GetIntermediaryId(ref strIntermediaryId);

                //Get URL Correct for either sandbox or live.

                if (blnSuccess == true)
                {
                    // An empty employer id is reported rather than sent. The company name is added
                    // to the message only if the company row loads.
                    if (strEmployerId == "")
                    { // Check if an employer id exists - not obligatory so may not exist.
                        blnSuccess = objCompany.GetCompanyRow(vintPKCompany, ref dtCompany);
                        if (blnSuccess == true)
                        {
                            AddBLLMessage(BRASAVEL.clsEnum.enmMessageType.Error, "Not Found", "A pension scheme reference has not been provided for this auto enrolment pension.", "Company: " + dtCompany[0].strCompanyName, rlsBLLError);
                        }
                        else
                        {
                            AddBLLMessage(BRASAVEL.clsEnum.enmMessageType.Error, "Not Found", "A pension scheme reference has not been provided for this auto enrolment pension.", "", rlsBLLError);
                        }
                        // Forces a false result whichever branch of the company lookup ran; on
                        // this path the transaction row is neither created nor updated.
                        blnSuccess = false; // Exit process

                    }
                    else
                    {
                        // Create GET HTTP Request to Pension Sync
                        if (objGeneric.IsTalmevikDeveloper() && objConfiguration.GetFeatureSet() == GalneRen.Generic.Enums.FeatureSet.Development)
                        {
                            // The intermediary, destination and employer ids are substituted, in
                            // that order, into the v2 worker instruction path.
                            strURL = "https://sandboxapi.pensionsync.com/api/worker_instruction/v2/{IntermediaryId}/destination/{DestinationId}/employerId/{EmployerId}".Replace("{IntermediaryId}", strIntermediaryId).Replace("{DestinationId}", strPensionSyncDestination).Replace("{EmployerId}", strEmployerId);
                        }
                        else
                        {
                            strURL = "https://api.pensionsync.com/api/worker_instruction/v2/{IntermediaryId}/destination/{DestinationId}/employerId/{EmployerId}".Replace("{IntermediaryId}", strIntermediaryId).Replace("{DestinationId}", strPensionSyncDestination).Replace("{EmployerId}", strEmployerId);
                        }

                        // The company row is loaded before the request because its name labels the
                        // request in the helper's description.
                        blnSuccess = objCompany.GetCompanyRow(vintPKCompany, ref dtCompany);

                        if (blnSuccess == true)
                        {
                            blnSuccess = this.CreatePensionSyncTransaction(PensionSyncDestination.PensionSyncAdmin, PensionFileSubmissionType.None, PensionSyncSubmissionType.WorkerInstruction, strURL, ref drPensionSyncTransaction);

                            // A GET with an empty body; a non-empty response is read as a
                            // PAPDISDocumentType document.
                            blnSuccess = objPensionSyncHelper.SubmitPensionSyncRequest(strURL, "GET", "", "application/xml", "Company: " + dtCompany[0].strCompanyName, ref strHttpResponse, ref rlsBLLError);
                        }

                        if (blnSuccess == true)
                        {
                            int intPensionSyncTransactionPK = drPensionSyncTransaction.lngPKPensionSyncTransaction;

                            //Save the request and response.
                            blnSuccess = this.SavePensionSyncTransaction(vintPKCompany, ref intPensionSyncTransactionPK, ref drPensionSyncTransaction, ref rlsBLLError);

                            #region De-serialize XML response
                            // An empty response body skips deserialization and employee updates,
                            // but the last-synced time is still stamped.
                            if (strHttpResponse.Length > 0)
                            {
                                XmlSerializer xs2 = new XmlSerializer(typeof(PAPDISDocumentType));
                                using (TextReader tr = new StringReader(strHttpResponse))
                                {
                                    objDeserial = (PAPDISDocumentType)xs2.Deserialize(tr);
                                }

                                //Save employee changes.
                                if (this.SaveEmployeeUpdatesFromPensionSync(objDeserial, dtCompany, ref rlsBLLError) == false)
                                {
                                    // A false result from SaveEmployeeUpdatesFromPensionSync adds
                                    // an Update Error naming the company.
                                    blnSuccess = false;
                                    AddBLLMessage(BRASAVEL.clsEnum.enmMessageType.Error, "Update Error", "Error updating employee updates downloaded from pension provider.", "Company: " + dtCompany[0].strCompanyName, rlsBLLError);
                                }
                            }
                            #endregion

                            // The row from NewRow is replaced on the next line by the company's
                            // first loaded row, so the update below writes that existing row with
                            // a new last-synced time.
                            dstCompany.tblCompanyRow drCompany = (dstCompany.tblCompanyRow)dtCompany.NewRow();

                            // Update last synced date
                            drCompany = dtCompany[0];
                            // Stamped with local time even when the response was empty, so a sync
                            // that brings no changes still counts as a sync.
                            drCompany.dtmLastSyncedWithPensionProvider = DateTime.Now;

                            // A failed company update adds its own Update Error; the method then
                            // returns the result of the transaction row update.
                            if (objCompany.UpdateRow(drCompany, ref rlsBLLError) == false)
                            {
                                blnSuccess = false;
                                AddBLLMessage(BRASAVEL.clsEnum.enmMessageType.Error, "Update Error", "Error updating date last synced with pension provider.", "Company: " + dtCompany[0].strCompanyName, rlsBLLError);
                            }
                        }

                        // Runs whenever an employer id was given, including when the company
                        // lookup returned false; only the modified time is changed before the
                        // update.
                        drPensionSyncTransaction.dtmDateModified = DateTime.Now;
                        blnSuccess = objPensionSyncTransaction.UpdateRow(drPensionSyncTransaction, ref rlsBLLError);

                    }
                }
                else
                {
                    // Reached when GetIntermediaryId returns false: nothing is requested, and the
                    // flag keeps that false value.
                    objBLLMessage = new clsBLLMessage();
                    objBLLMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                    objBLLMessage.MessageTitle = "Intermediary Error";
                    objBLLMessage.MessageDescription = "An Intermediary ID cannot be found. Please ensure that you have set one up prior to submission.";
                    objBLLMessage.MessageLocation = "IntermediaryScope";
                    rlsBLLError.Add(objBLLMessage);
                }
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }
    }
}
