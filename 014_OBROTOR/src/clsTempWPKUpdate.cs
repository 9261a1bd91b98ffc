/*
 * Queues web-key/local-key pairs that cannot be applied at once and later writes them into the
 * owning entity table. SaveToTempTableToProcessLater stores a NotProcessed row holding the local
 * key, the web key and an entity name. ProcessTempWPKUpdate takes one such row and builds an
 * UPDATE against tbl{Entity} that sets lngWPK{Entity} where lngPK{Entity} matches. The other
 * methods wrap clsDALTempWPKUpdate: writes pass clsTempWPKUpdateValidate first, and SaveRow picks
 * insert or update from the row's key. Overloads that take an SqlConnection and SqlTransaction run
 * the same steps inside the caller's transaction.
 */
using System;
using System.Collections.Generic;
using System.Linq;

using System.Data.SqlClient;

using BRASAVEL.Classes.WebAPI.Responses;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsTempWPKUpdate
    {
        /// <summary>
        /// Fills a fresh row from the result, with process state NotProcessed and the caller's
        /// entity name. SaveRow inserts when lngPKTempWPKUpdate is 0 or less. The save result is
        /// dropped, so a validation or insert failure shows only as messages in lsBLLMessage.
        /// </summary>
        public void SaveToTempTableToProcessLater(clsResult objResult, string strEntityName, ref List<clsBLLMessage> lsBLLMessage)
        {
            int intPKRowJustInserted = 0;
            clsTempWPKUpdate cltWPKUpdate = new clsTempWPKUpdate();
            DORVAVO.Datasets.Standard.dstTempWPKUpdate.tblTempWPKUpdateDataTable dtTempWPKUpdate = new DORVAVO.Datasets.Standard.dstTempWPKUpdate.tblTempWPKUpdateDataTable();
            DORVAVO.Datasets.Standard.dstTempWPKUpdate.tblTempWPKUpdateRow drTempWPKUpdate = (DORVAVO.Datasets.Standard.dstTempWPKUpdate.tblTempWPKUpdateRow)dtTempWPKUpdate.NewRow();
            
            drTempWPKUpdate .lngLocalPrimaryKey = objResult.intLocalID;
            drTempWPKUpdate.lngWebPrimaryKey = (int)objResult.intWPK;
            drTempWPKUpdate.lngenmProcessState = (int)BRASAVEL.clsEnum.enmTempWPKUpdateProcessState.NotProcessed;
            drTempWPKUpdate.strEntityName = strEntityName;

            cltWPKUpdate.SaveRow(drTempWPKUpdate, ref intPKRowJustInserted, ref lsBLLMessage);            
        }

        #region BLL
        public bool ProcessTempWPKUpdate(DORVAVO.Datasets.Standard.dstTempWPKUpdate.tblTempWPKUpdateRow drTempWPKUpdate, ref List<clsBLLMessage> lsBLLMessage)
        //Updates one entity (table) in local DB setting the Web PK as the local PK for faster access from mobile units and also to maintain consistency of PKs between client and Portal DB.
        //If updated if false and no exception occured then lsBLLMessage contains error message.    
        {
            string sqlUpdateEntity;
            string strEntityName=drTempWPKUpdate.strEntityName;
            int intWebPrimaryKey = drTempWPKUpdate.lngWebPrimaryKey;
            int intLocalPrimaryKey = drTempWPKUpdate.lngLocalPrimaryKey;

            if (intLocalPrimaryKey == 0)
            {
                lsBLLMessage.Add(new clsBLLMessage("Unable to update local " + drTempWPKUpdate.strEntityName + "(" + drTempWPKUpdate.lngWebPrimaryKey + "). As local key is 0.", clsEnum.enmMessageType.Critical));
            }

            // The entity name is spliced into table and column identifiers, so only letters or
            // digits are accepted. Anything else returns false before any SQL is built. For
            // example, "AEGroup" passes, while "AE Group" or a name containing a quote or
            // semicolon is refused.
            if (string.IsNullOrEmpty(strEntityName) || !strEntityName.All(char.IsLetterOrDigit))
            {
                lsBLLMessage.Add(new clsBLLMessage("Unable to update local " + strEntityName + "(" + intWebPrimaryKey + "). As entity name is invalid.", clsEnum.enmMessageType.Critical));
                return false;
            }

            clsDALDynamicSQL cltDALDynamicSQL = new clsDALDynamicSQL();
            bool blnUpdated;

            // Example: entity "Division", web key 812 and local key 37 give "UPDATE tblDivision
            // SET lngWPKDivision = 812 WHERE lngPKDivision = 37". Both keys are ints rendered with
            // ToString, so only digits and a possible minus sign reach the statement.
            sqlUpdateEntity = "UPDATE " + "tbl" + strEntityName;
            sqlUpdateEntity += " SET ";
            sqlUpdateEntity += "lngWPK" + strEntityName + " = " + intWebPrimaryKey.ToString();
            sqlUpdateEntity += " WHERE ";
            sqlUpdateEntity += "lngPK" + strEntityName + " = " + intLocalPrimaryKey.ToString();

            // Returns the DAL result as is. This method neither changes lngenmProcessState on the
            // temp row nor deletes it, so recording that the row was handled is left to the
            // caller.
            blnUpdated = cltDALDynamicSQL.UpdateRow(sqlUpdateEntity);

            return blnUpdated;
        }

        /// <summary>
        /// Resets the keys to zero and the state to NotProcessed on the row passed by ref. It only
        /// assigns columns, so it returns true unless an assignment throws, in which case the
        /// exception propagates. With a zero lngPKTempWPKUpdate, SaveRow would insert such a row.
        /// </summary>
        public bool SetRowDefaults(ref dstTempWPKUpdate.tblTempWPKUpdateRow rdrTempWPKUpdate)
        {
            bool blnOK = true;
            try
            {
                rdrTempWPKUpdate.lngLocalPrimaryKey = 0;
                rdrTempWPKUpdate.lngWebPrimaryKey = 0;
                rdrTempWPKUpdate.lngenmProcessState = (int)clsEnum.enmTempWPKUpdateProcessState.NotProcessed;
                rdrTempWPKUpdate.strEntityName = "";
            }

            catch (SqlException xcpError)
            {
                blnOK = false;

                throw xcpError;
            }

            catch (Exception xcpError)
            {
                blnOK = false;
                throw xcpError;
            }
            return blnOK;
        }
        #endregion

        #region DAL - hand layered

        /// <summary>
        /// Loads the temp row whose key is vintPK into rdtTempWPKUpdate. The bool is whatever the
        /// DAL reports.
        /// </summary>
        public bool GetTempWPKUpdateRow(int vintPK, ref dstTempWPKUpdate.tblTempWPKUpdateDataTable rdtTempWPKUpdate)
        {
            bool blnOK = true;
            clsDALTempWPKUpdate cltDALTempWPKUpdate = new clsDALTempWPKUpdate();

            try
            {
                blnOK = cltDALTempWPKUpdate.SelectRow(vintPK, ref rdtTempWPKUpdate);
            }

            catch (SqlException xcpError)
            {
                blnOK = false;

                throw xcpError;
            }

            catch (Exception xcpError)
            {
                blnOK = false;
                throw xcpError;
            }
            return blnOK;
        }

        /// <summary>
        /// Loads rows through the DAL's SelectRows, which takes no filter or state argument.
        /// </summary>
        public bool GetTempWPKUpdateRows(ref dstTempWPKUpdate.tblTempWPKUpdateDataTable rdtTempWPKUpdate)
        {
            bool blnOK = true;
            clsDALTempWPKUpdate cltDALTempWPKUpdate = new clsDALTempWPKUpdate();

            try
            {
                blnOK = cltDALTempWPKUpdate.SelectRows(ref rdtTempWPKUpdate);
            }

            catch (SqlException xcpError)
            {
                blnOK = false;

                throw xcpError;
            }

            catch (Exception xcpError)
            {
                blnOK = false;
                throw xcpError;
            }
            return blnOK;
        }

        /// <summary>
        /// Removes the single temp row keyed by vintPK and returns the DAL's result.
        /// </summary>
        public bool DeleteTempWPKUpdateRow(int vintPK)
        {
            bool blnOK = true;
            clsDALTempWPKUpdate cltDALTempWPKUpdate = new clsDALTempWPKUpdate();

            try
            {
                blnOK = cltDALTempWPKUpdate.DeleteRow(vintPK);
            }

            catch (SqlException xcpError)
            {
                blnOK = false;

                throw xcpError;
            }

            catch (Exception xcpError)
            {
                blnOK = false;
                throw xcpError;
            }
            return blnOK;
        }

        /// <summary>
        /// Takes no argument, so which rows are removed is decided entirely by
        /// clsDALTempWPKUpdate.DeleteRows.
        /// </summary>
        public bool DeleteTempWPKUpdateRows()
        {
            bool blnOK = true;
            clsDALTempWPKUpdate cltDALTempWPKUpdate = new clsDALTempWPKUpdate();

            try
            {
                blnOK = cltDALTempWPKUpdate.DeleteRows();
            }

            catch (SqlException xcpError)
            {
                blnOK = false;

                throw xcpError;
            }

            catch (Exception xcpError)
            {
                blnOK = false;
                throw xcpError;
            }
            return blnOK;
        }

        #endregion

        #region DAL - scaffolded

        /// <summary>
        /// Validation runs first. When clsTempWPKUpdateValidate rejects the row, its messages go
        /// into rlsBLLMessage, false is returned, and the database is not touched. On success,
        /// rintPKRowJustInserted is handed by ref to the DAL insert.
        /// </summary>
        public bool InsertRow(dstTempWPKUpdate.tblTempWPKUpdateRow vdrTempWPKUpdate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOK = true;

            clsDALTempWPKUpdate cltDALTempWPKUpdate = new clsDALTempWPKUpdate();
            clsTempWPKUpdateValidate cltValidate = new clsTempWPKUpdateValidate();

            try
            {
                if (cltValidate.ValidateTempWPKUpdate(vdrTempWPKUpdate, ref rlsBLLMessage) == true)
                    blnOK = cltDALTempWPKUpdate.InsertRow(vdrTempWPKUpdate, ref rintPKRowJustInserted);
                else
                    blnOK = false;
            }

            catch (SqlException xcpError)
            {
                blnOK = false;

                throw xcpError;
            }

            catch (Exception xcpError)
            {
                blnOK = false;
                throw xcpError;
            }
            return blnOK;
        }
        /// <summary>
        /// Same as the other InsertRow, but the DAL insert receives the caller's connection and
        /// transaction. This method never commits, rolls back or closes them, so the caller owns
        /// their lifetime.
        /// </summary>
        public bool InsertRow(dstTempWPKUpdate.tblTempWPKUpdateRow vdrTempWPKUpdate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnOK = true;

            clsDALTempWPKUpdate cltDALTempWPKUpdate = new clsDALTempWPKUpdate();
            clsTempWPKUpdateValidate cltValidate = new clsTempWPKUpdateValidate();

            try
            {
                if (cltValidate.ValidateTempWPKUpdate(vdrTempWPKUpdate, ref rlsBLLMessage) == true)
                    blnOK = cltDALTempWPKUpdate.InsertRow(vdrTempWPKUpdate, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                else
                    blnOK = false;
            }

            catch (SqlException xcpError)
            {
                blnOK = false;

                throw xcpError;
            }

            catch (Exception xcpError)
            {
                blnOK = false;
                throw xcpError;
            }
            return blnOK;
        }

        /// <summary>
        /// A row rejected by validation returns false with messages and makes no database call.
        /// Otherwise the DAL updates it by its own key.
        /// </summary>
        public bool UpdateRow(dstTempWPKUpdate.tblTempWPKUpdateRow vdrTempWPKUpdate, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOK = true;

            clsDALTempWPKUpdate cltDALTempWPKUpdate = new clsDALTempWPKUpdate();
            clsTempWPKUpdateValidate cltValidate = new clsTempWPKUpdateValidate();

            try
            {
                if (cltValidate.ValidateTempWPKUpdate(vdrTempWPKUpdate, ref rlsBLLMessage) == true)
                    blnOK = cltDALTempWPKUpdate.UpdateRow(vdrTempWPKUpdate);
                else
                    blnOK = false;
            }

            catch (SqlException xcpError)
            {
                blnOK = false;

                throw xcpError;
            }

            catch (Exception xcpError)
            {
                blnOK = false;
                throw xcpError;
            }
            return blnOK;
        }
        /// <summary>
        /// Transactional twin of UpdateRow; the connection and transaction are only passed through.
        /// </summary>
        public bool UpdateRow(dstTempWPKUpdate.tblTempWPKUpdateRow vdrTempWPKUpdate, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnOK = true;

            clsDALTempWPKUpdate cltDALTempWPKUpdate = new clsDALTempWPKUpdate();
            clsTempWPKUpdateValidate cltValidate = new clsTempWPKUpdateValidate();

            try
            {
                if (cltValidate.ValidateTempWPKUpdate(vdrTempWPKUpdate, ref rlsBLLMessage) == true)
                    blnOK = cltDALTempWPKUpdate.UpdateRow(vdrTempWPKUpdate, ref rcnn, ref rtrn);
                else
                    blnOK = false;
            }

            catch (SqlException xcpError)
            {
                blnOK = false;

                throw xcpError;
            }

            catch (Exception xcpError)
            {
                blnOK = false;
                throw xcpError;
            }
            return blnOK;
        }
        /// <summary>
        /// The branch follows lngPKTempWPKUpdate: a key of 7 goes to UpdateRow, while 0 or a
        /// negative key goes to InsertRow. Only the insert path passes rintPKRowJustInserted on, so
        /// an update leaves it as the caller supplied it.
        /// </summary>
        public bool SaveRow(dstTempWPKUpdate.tblTempWPKUpdateRow vdrTempWPKUpdate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOK = true;

            try
            {
                if (vdrTempWPKUpdate.lngPKTempWPKUpdate > 0)
                    blnOK = this.UpdateRow(vdrTempWPKUpdate, ref rlsBLLMessage);
                else
                    blnOK=this.InsertRow(vdrTempWPKUpdate, ref rintPKRowJustInserted, ref rlsBLLMessage);
            }

            catch (SqlException xcpError)
            {
                blnOK = false;

                throw xcpError;
            }

            catch (Exception xcpError)
            {
                blnOK = false;
                throw xcpError;
            }
            return blnOK;
        }

        /// <summary>
        /// Same branch as SaveRow, but both paths stay on the caller's connection and transaction.
        /// </summary>
        public bool SaveRow(dstTempWPKUpdate.tblTempWPKUpdateRow vdrTempWPKUpdate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnOK = true;

            try
            {
                if (vdrTempWPKUpdate.lngPKTempWPKUpdate > 0)
                    blnOK = this.UpdateRow(vdrTempWPKUpdate, ref rlsBLLMessage, ref rcnn, ref rtrn);
                else
                    blnOK = this.InsertRow(vdrTempWPKUpdate, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
            }

            catch (SqlException xcpError)
            {
                blnOK = false;

                throw xcpError;
            }

            catch (Exception xcpError)
            {
                blnOK = false;
                throw xcpError;
            }
            return blnOK;
        }

        #endregion

        #region DAL - custom

        /// <summary>
        /// venm is the integer value of an enmTempWPKUpdateProcessState member. Passing
        /// (int)NotProcessed matches the state that SaveToTempTableToProcessLater writes.
        /// </summary>
        public bool GetRowsByEnumProcessState(int venm, ref dstTempWPKUpdate.tblTempWPKUpdateDataTable rdtTempWPKUpdate)
        {
            bool blnOK = true;
            clsDALTempWPKUpdate cltDALTempWPKUpdate = new clsDALTempWPKUpdate();

            try
            {
                blnOK = cltDALTempWPKUpdate.SelectByEnumProcessState(venm, ref rdtTempWPKUpdate);
            }

            catch (SqlException xcpError)
            {
                blnOK = false;

                throw xcpError;
            }

            catch (Exception xcpError)
            {
                blnOK = false;
                throw xcpError;
            }
            return blnOK;
        }       
        #endregion


    }
}
