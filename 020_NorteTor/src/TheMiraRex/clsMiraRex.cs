/*
 * Looks up a company's staging date from an external web service and saves it on the company row
 * when it is needed. RetrieveStagingDate gets the company's tax district row, builds the request
 * path from the district and the company tax reference, sends a GET and deserializes the JSON
 * reply. It then writes the date into dtmDutyStart and persists it through UpdateCompany. Outcomes
 * reach the caller as clsBLLMessage entries added to the shared list. The boolean result reflects
 * only whether the web request succeeded.
 */
using System;
using System.Collections.Generic;

using BRASAVEL;
using GalneRen;
using GalneRen.WebService.Enums;
using Constants = GalneRen.Generic.Constants;

using static DORVAVO.Datasets.Standard.dstCompany;
using static DORVAVO.Datasets.Standard.dstTaxDistrict;

using Newtonsoft.Json;

using System.Xml.Serialization;
using System.Collections.Specialized;

namespace NorteTor.TheMiraRex
{
    public class clsMiraRex
    {
        public clsMiraRex()
        {
        }

        /// <summary>
        /// Returns true unless the web request fails, so missing references, invalid dates and
        /// failed saves still return true and show up only in rlsBLLMessages. An existing staging
        /// date is replaced only when vblnOverwriteExistingStagingDate is true.
        /// </summary>
        public bool RetrieveStagingDate(tblCompanyRow vdrCompany, bool vblnOverwriteExistingStagingDate, ref List<clsBLLMessage> rlsBLLMessages)
        {
            bool blnSuccessful = true;
            clsWebServiceHelper helper = new clsWebServiceHelper();
            tblTaxDistrictDataTable dtTaxDistrict = new tblTaxDistrictDataTable();
            tblTaxDistrictRow drTaxDistrict = (tblTaxDistrictRow)dtTaxDistrict.NewRow();
            clsStagingDateResponse objStagingDateResponse = new clsStagingDateResponse();
            System.Collections.Specialized.NameValueCollection requestHeaders = new System.Collections.Specialized.NameValueCollection();
            clsBLLMessage bllMessage;

            string strReferrer = "";
            string strUrl = "";

            try
            {
                // The district is looked up by the company's foreign key so its code can be placed
                // in the request path.
                drTaxDistrict = GetTaxDistrict(vdrCompany.lngFKTaxDistrict, ref rlsBLLMessages);

                // Either part of the reference being blank skips the request entirely, adds a
                // warning, and leaves blnSuccessful true.
                if (drTaxDistrict.strTaxDistrict == "" || vdrCompany.strTaxRef == "")
                {
                    bllMessage = new clsBLLMessage();
                    bllMessage.MessageType = clsEnum.enmMessageType.Warning;
                    bllMessage.MessageTitle = "Not Supplied";
                    bllMessage.MessageDescription = "A PAYE Reference has not been supplied for this company. Please ensure that a valid PAYE reference is added.";
                    bllMessage.MessageLocation = vdrCompany.strCompanyName; ;
                    rlsBLLMessages.Add(bllMessage);
                }
                else
                {
                    strUrl = "https://api.themirarex.gov.uk/stagingdate/payereference/{TaxOfficeDistrict}/{TaxOfficeRef}";
                    // Each placeholder is replaced with the stored value as is. For example,
                    // district "123" and reference "AB456" give a path ending in /123/AB456.
                    strUrl = strUrl.Replace("{TaxOfficeDistrict}", drTaxDistrict.strTaxDistrict).Replace("{TaxOfficeRef}", vdrCompany.strTaxRef);

                    requestHeaders.Add("Ocp-Apim-Subscription-Key", "YOUR_SUBSCRIPTION_KEY");

                    // The helper returns the response body through the ref parameter strReferrer,
                    // which is then parsed as JSON. On failure it is expected to add its own
                    // messages, and no message is added here.
                    blnSuccessful = helper.SubmitWebServiceRequest(strUrl, "GET", "", RequestContentType.ApplicationXML, ResponseAcceptType.TextJSON, requestHeaders, ref strReferrer, ref rlsBLLMessages);

                    if (blnSuccessful)
                    {
                        objStagingDateResponse = JsonConvert.DeserializeObject<clsStagingDateResponse>(strReferrer);

                        if (objStagingDateResponse.blnSuccess)
                        {
                            // A returned date not later than the default column value is rejected
                            // as an error, and the company row is left untouched.
                            if (objStagingDateResponse.dtmStagingDate <= Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                bllMessage = new clsBLLMessage();
                                bllMessage.MessageType = clsEnum.enmMessageType.Error;
                                bllMessage.MessageTitle = "Date Invalid";
                                bllMessage.MessageDescription = "The Staging Date retrieved from TPR is invalid.";
                                bllMessage.MessageLocation = vdrCompany.strCompanyName;
                                rlsBLLMessages.Add(bllMessage);
                            }
                            else
                            {
                                // A dtmDutyStart later than the default value means the company
                                // already has a staging date. Otherwise the returned date is saved
                                // without consulting the overwrite flag.
                                if (vdrCompany.dtmDutyStart > Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                                {
                                    // The old date is captured before the overwrite so the message
                                    // can report both values.
                                    DateTime dtmExistingDate = vdrCompany.dtmDutyStart;

                                    if (vblnOverwriteExistingStagingDate)
                                    {
                                        // The row is changed in memory before saving. If
                                        // UpdateCompany fails, the caller's row still holds the
                                        // new date, and only a Critical message records the
                                        // failure.
                                        vdrCompany.dtmDutyStart = objStagingDateResponse.dtmStagingDate;

                                        if (UpdateCompany(vdrCompany, ref rlsBLLMessages))
                                        {
                                            bllMessage = new clsBLLMessage();
                                            bllMessage.MessageType = clsEnum.enmMessageType.Information;
                                            bllMessage.MessageTitle = "Updated";
                                            bllMessage.MessageDescription = "Staging Date updated to " + objStagingDateResponse.dtmStagingDate.ToShortDateString() + ". Previous value: " + dtmExistingDate.ToShortDateString();
                                            bllMessage.MessageLocation = vdrCompany.strCompanyName;
                                            rlsBLLMessages.Add(bllMessage);
                                        }
                                    }
                                    else
                                    {
                                        // When overwriting is not allowed, nothing is saved and
                                        // only an information message names the date already held.
                                        bllMessage = new clsBLLMessage();
                                        bllMessage.MessageType = clsEnum.enmMessageType.Information;
                                        bllMessage.MessageTitle = "Date Exists";
                                        bllMessage.MessageDescription = "A Staging Date (" + dtmExistingDate.ToShortDateString() + ") already exists for this company.";
                                        bllMessage.MessageLocation = vdrCompany.strCompanyName;
                                        rlsBLLMessages.Add(bllMessage);
                                    }
                                }
                                else
                                {
                                    vdrCompany.dtmDutyStart = objStagingDateResponse.dtmStagingDate;

                                    if (UpdateCompany(vdrCompany, ref rlsBLLMessages))
                                    {
                                        bllMessage = new clsBLLMessage();
                                        bllMessage.MessageType = clsEnum.enmMessageType.Information;
                                        bllMessage.MessageTitle = "Updated";
                                        bllMessage.MessageDescription = "Staging Date updated to " + objStagingDateResponse.dtmStagingDate.ToShortDateString() + ".";
                                        bllMessage.MessageLocation = vdrCompany.strCompanyName;
                                        rlsBLLMessages.Add(bllMessage);
                                    }
                                }
                            }
                        }
                        else
                        {
                            bllMessage = new clsBLLMessage();
                            bllMessage.MessageType = clsEnum.enmMessageType.Error;
                            bllMessage.MessageTitle = "Retrieve Error";
                            bllMessage.MessageDescription = objStagingDateResponse.strErrorMessage;
                            bllMessage.MessageLocation = vdrCompany.strCompanyName;
                            rlsBLLMessages.Add(bllMessage);
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                // Any exception, including one from parsing or saving, propagates to the caller.
                // Messages added before it stay in the list.
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Saves the row through clsCompany.UpdateRow. When that returns false, a Critical message
        /// is added so that RetrieveStagingDate adds its "Updated" message only after a successful
        /// save.
        /// </summary>
        private bool UpdateCompany(DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow vdrCompany, ref List<clsBLLMessage> rlsBLLMessages)
        {
            bool blnSuccessful = true;
            clsCompany clsCompany = new clsCompany();

            try
            {
                blnSuccessful = clsCompany.UpdateRow(vdrCompany, ref rlsBLLMessages);

                if (!blnSuccessful)
                {
                    clsBLLMessage bllMessage = new clsBLLMessage();
                    bllMessage.MessageType = clsEnum.enmMessageType.Critical;
                    bllMessage.MessageTitle = "Error Updating";
                    bllMessage.MessageDescription = "An error occurred when saving the Staging Date.";
                    bllMessage.MessageLocation = vdrCompany.strCompanyName;
                    rlsBLLMessages.Add(bllMessage);
                }
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Fills a fresh tax district table for the given key and returns its first row. This
        /// relies on the lookup producing at least one row, since indexing an empty typed table
        /// throws.
        /// </summary>
        private tblTaxDistrictRow GetTaxDistrict(int vintPKTaxDistrict, ref List<clsBLLMessage> rlsBLLMessages)
        {
            tblTaxDistrictDataTable dtTaxDistrict = new tblTaxDistrictDataTable();
            clsTaxDistrict clsTax = new clsTaxDistrict();

            try
            {
                clsTax.GetTaxDistrictRow(vintPKTaxDistrict, ref dtTaxDistrict);
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return dtTaxDistrict[0];
        }


    }
}
