/*
 * Takes upload results returned from the portal and writes each successful result's portal key and
 * a SubmittedToPortal status back to the matching local department row, while failed results
 * become critical messages. ProcessDepartmentResults drives the flow: it hands each result to
 * UpdateDepartmentWPK, which either updates the row through SetRecordAsSubmittedToPortal or saves
 * the result to a temp table when the row is not found. SetPortalDepartmentAsSubmitted makes the
 * same update for a caller that already holds the key pair. The three Get methods pass requests
 * for department rows pending upload to the data layer and rethrow any error.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using GalneRen.Portal;
using BRASAVEL.Classes.WebAPI.Responses;

namespace BRASAVEL
{
    public class clsPortalDepartment
    {
        public void ProcessDepartmentResults(List<clsResult> lsResults, ref List<clsBLLMessage> lsBLLMessage)
        {
            // A null result list means there is nothing to process, and no messages are added.
            if (lsResults != null)
            {
                foreach (clsResult item in lsResults)
                {
                    // Any status other than Failed is handled as a success; the bool returned by
                    // UpdateDepartmentWPK is discarded, so a failed save shows only through the
                    // messages that call adds.
                    if (item.enmStatus == GalneRen.Portal.Enums.RecordStatus.Failed)
                    {
                        lsBLLMessage.Add(new clsBLLMessage("Upload Error", "Department", item.strMessage, clsEnum.enmMessageType.Critical));
                    }
                    else
                        UpdateDepartmentWPK(item, ref lsBLLMessage);
                }
            }
        }

        /// <summary>
        /// Returns true only when the local row is found and its update succeeds; when no row is
        /// found it returns false, even though the result is kept in the temp table for later.
        /// </summary>
        public bool UpdateDepartmentWPK(clsResult objResult, ref List<clsBLLMessage> lsBLLMessage)
        {
            bool blnRetMethod = false;
            clsDepartment objDepartment = new clsDepartment();
            dstDepartment.tblDepartmentDataTable dtDepartment = new dstDepartment.tblDepartmentDataTable();
            dstDepartment.tblDepartmentRow drDepartment = (dstDepartment.tblDepartmentRow)dtDepartment.NewRow();
            clsTempWPKUpdate objTempWPK = new clsTempWPKUpdate();

            // GetDepartmentRow fills dtDepartment using the result's local ID; its true return is
            // what lets SetRecordAsSubmittedToPortal read row 0 without checking the count.
            if (objDepartment.GetDepartmentRow(objResult.intLocalID, ref dtDepartment))
            {
                blnRetMethod = SetRecordAsSubmittedToPortal(objResult, dtDepartment, ref lsBLLMessage);
            }
            else
            {
                //Normally the companies are processed in order so WPK should be available 
                //but just in case we save it to a temp table
                //to update later
                objTempWPK.SaveToTempTableToProcessLater(objResult, "Department", ref lsBLLMessage);
            }

            return blnRetMethod;
        }

        private bool SetRecordAsSubmittedToPortal(clsResult objResult, dstDepartment.tblDepartmentDataTable dtDepartment, ref List<clsBLLMessage> lsBLLMessage)
        {
            dstDepartment.tblDepartmentRow drDepartment = (dstDepartment.tblDepartmentRow)dtDepartment.NewRow();
            clsDepartment objDepartment = new clsDepartment();

            // Precondition: the table holds at least one row, which the caller has already
            // confirmed; the new row made above is replaced here, so the edit goes to the fetched
            // row.
            drDepartment = dtDepartment[0];

            // intWPK is cast to int to match the type of the lngWPKDepartment column.
            drDepartment.lngWPKDepartment = (int)objResult.intWPK;
            drDepartment.lngenmPortalStatus = (int)clsEnum.enmPortalStatus.SubmittedToPortal;

            return objDepartment.UpdateRow(drDepartment, ref lsBLLMessage);
        }

        /// <summary>
        /// Returns false when no row exists for vlngPK; unlike SetRecordAsSubmittedToPortal it
        /// saves through SaveRow, and the value SaveRow sets in intTemp is not used.
        /// </summary>
        public bool SetPortalDepartmentAsSubmitted(int vlngPK, long vlngWPK, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetMethod = true;
            clsDepartment objDepartment = new clsDepartment();
            dstDepartment.tblDepartmentDataTable dtDepartment = new dstDepartment.tblDepartmentDataTable();
            dstDepartment.tblDepartmentRow drDepartment;

            int intTemp = 0;

            try
            {
                if (objDepartment.GetDepartmentRow(vlngPK, ref dtDepartment))
                {
                    drDepartment = (dstDepartment.tblDepartmentRow)dtDepartment.Rows[0];

                    drDepartment.lngWPKDepartment = (int)vlngWPK;
                    drDepartment.lngenmPortalStatus = (int)clsEnum.enmPortalStatus.SubmittedToPortal;

                    blnRetMethod = objDepartment.SaveRow(drDepartment, ref intTemp, ref rlsBLLMessage);
                }
                else
                {
                    blnRetMethod = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnRetMethod;
        }

        /// <summary>
        /// Returns whatever the data layer returns; any exception, whether SQL or not, reaches the
        /// caller.
        /// </summary>
        public bool GetPortalDepartmentRowsPendingUpload(GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, ref DORVAVO.Datasets.Extended.dstxPortalDepartment.vwPortalDepartmentDataTable rdtPortalDepartment)
        {
            bool blnReturn = true;

            DORVAVO.clsDALPortalDepartment objPortalDepartment = new DORVAVO.clsDALPortalDepartment();

            try
            {
                blnReturn = objPortalDepartment.SelectRowsPendingUpload(enmPortalRowStatus, ref rdtPortalDepartment);
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception)
            {
                blnReturn = false;
                throw;
            }

            return blnReturn;
        }


        /// <summary>
        /// Same pattern as above, but it asks the data layer only for pending rows whose parent has
        /// already been sent.
        /// </summary>
        public bool GetPortalDepartmentRowsPendingUploadWhereParentSent(GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, ref DORVAVO.Datasets.Extended.dstxPortalDepartment.vwPortalDepartmentDataTable rdtPortalDepartment)
        {
            bool blnReturn = true;

            DORVAVO.clsDALPortalDepartment objPortalDepartment = new DORVAVO.clsDALPortalDepartment();

            try
            {
                blnReturn = objPortalDepartment.SelectRowsPendingUploadWhereParentSent(enmPortalRowStatus, ref rdtPortalDepartment);
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception)
            {
                blnReturn = false;
                throw;
            }

            return blnReturn;
        }
        /// <summary>
        /// Same pattern, limited to pending rows of the company given by vlngFKCompany.
        /// </summary>
        public bool GetPortalDepartmentRowsPendingUploadByCompany(GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, int vlngFKCompany, ref DORVAVO.Datasets.Extended.dstxPortalDepartment.vwPortalDepartmentDataTable rdtPortalDepartment)
        {
            bool blnReturn = true;

            DORVAVO.clsDALPortalDepartment objPortalDepartment = new DORVAVO.clsDALPortalDepartment();

            try
            {
                blnReturn = objPortalDepartment.SelectRowsPendingUploadByCompany(enmPortalRowStatus, vlngFKCompany, ref rdtPortalDepartment);
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception)
            {
                blnReturn = false;
                throw;
            }

            return blnReturn;
        }
    }
}
