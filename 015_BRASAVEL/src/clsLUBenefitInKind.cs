using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Class for LUBenefitInKind Business Logic
    /// </summary>
    public class clsLUBenefitInKind
    {

        /// <summary>
        /// SetRowDefaults sets the defaults for LUBenefitInKind in the row
        /// </summary>
        /// <param name="rdrLUBenefitInKind">ref dstLUBenefitInKind.tblLUBenefitInKindRow</param>
        /// <returns>Boolean</returns>
        public bool SetRowDefaults(ref dstLUBenefitInKind.tblLUBenefitInKindRow rdrLUBenefitInKind)
        {
            // This method only assigns values and never touches the database, so in practice the
            // SqlException catch below does not apply.
            bool blnRtn = true;
            try
            {
                // 0 is the starting value for the type field. Any meaning beyond that is decided
                // elsewhere.
                rdrLUBenefitInKind.lngenmBenefitInKindType = 0;
                // The description fields start as empty strings rather than DBNull, so the
                // typed-row getters can read them without throwing.
                rdrLUBenefitInKind.strBenefitInKindTypeDescription = "";
                rdrLUBenefitInKind.strValue1Description = "";
                rdrLUBenefitInKind.strValue2Description = "";

            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }


            return blnRtn;
        }


        #region CRUD

        /// <summary>
        /// GetLUBenefitInKindRow selects a row for the primary key from the LUBenefitInKind table
        /// </summary>
        /// <param name="vintPK">int</param>
        /// <param name="rdtLUBenefitInKind">ref dstLUBenefitInKind.tblLUBenefitInKindDataTable</param>
        /// <returns>Boolean</returns>
        public bool GetLUBenefitInKindRow(int vintPK, ref dstLUBenefitInKind.tblLUBenefitInKindDataTable rdtLUBenefitInKind)
        {
            // This loads the row for vintPK into the caller's table. The data layer decides what a
            // missing key returns.
            bool blnRtn = true;
            clsDALLUBenefitInKind objLUBenefitInKind = new clsDALLUBenefitInKind();
            try
            {
                blnRtn = objLUBenefitInKind.SelectRow(vintPK
                                , ref rdtLUBenefitInKind);
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;

        }


        /// <summary>
        /// GetLUBenefitInKindRows selects all rows from the LUBenefitInKind table
        /// </summary>
        /// <param name="rdtLUBenefitInKind">ref dstLUBenefitInKind.tblLUBenefitInKindDataTable</param>
        /// <returns>Boolean</returns>
        public bool GetLUBenefitInKindRows(ref dstLUBenefitInKind.tblLUBenefitInKindDataTable rdtLUBenefitInKind)
        {
            bool blnRtn = true;
            clsDALLUBenefitInKind objLUBenefitInKind = new clsDALLUBenefitInKind();
            try
            {
                // This fills the caller's table with every benefit-in-kind row.
                blnRtn = objLUBenefitInKind.SelectRows(ref rdtLUBenefitInKind);
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// DeleteLUBenefitInKindRow deletes a row for the primary key from the LUBenefitInKind table
        /// </summary>
        /// <param name="vintPK">int</param>
        /// <returns>Boolean</returns>
        public bool DeleteLUBenefitInKindRow(int vintPK)
        {
            bool blnRtn = true;
            clsDALLUBenefitInKind objLUBenefitInKind = new clsDALLUBenefitInKind();
            try
            {
                // The row is deleted by key only, with no validation and no messages.
                blnRtn = objLUBenefitInKind.DeleteRow(vintPK);
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// DeleteLUBenefitInKindRows deletes all rows from the LUBenefitInKind table
        /// </summary>
        /// <returns>Boolean</returns>
        public bool DeleteLUBenefitInKindRows()
        {
            bool blnRtn = true;
            clsDALLUBenefitInKind objLUBenefitInKind = new clsDALLUBenefitInKind();
            try
            {
                // This clears the whole benefit-in-kind table in a single call.
                blnRtn = objLUBenefitInKind.DeleteRows();
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// InsertRow inserts a row in the LUBenefitInKind table
        /// </summary>
        /// <param name="vdrLUBenefitInKind">dstLUBenefitInKind.tblLUBenefitInKindRow</param>
        /// <param name="rintPKRowJustInserted">ref int</param>
        /// <param name="rlsBLLMessage">ref List<clsBLLMessage></param>
        /// <returns>Boolean</returns>
        public bool InsertRow(dstLUBenefitInKind.tblLUBenefitInKindRow vdrLUBenefitInKind
                            , ref int rintPKRowJustInserted
                            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            // This returns false on a validation failure, with messages in rlsBLLMessage, or on a
            // data layer failure.
            bool blnRtn = true;
            clsDALLUBenefitInKind objLUBenefitInKind = new clsDALLUBenefitInKind();
            clsLUBenefitInKindValidate objLUBenefitInKindValidate = new clsLUBenefitInKindValidate();
            try
            {
                //Validate the LUBenefitInKind object before attempting the save
                //Only save if there are no validation errors

                //Validate
                if (objLUBenefitInKindValidate.ValidateLUBenefitInKind(vdrLUBenefitInKind, ref rlsBLLMessage))
                {
                    //Insert
                    blnRtn = objLUBenefitInKind.InsertRow(vdrLUBenefitInKind, ref rintPKRowJustInserted);
                }
                else
                {
                    // No insert happens, and rintPKRowJustInserted keeps its incoming value.
                    blnRtn = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// InsertRow inserts a row in the LUBenefitInKind table within a transaction
        /// </summary>
        /// <param name="vdrLUBenefitInKind">dstLUBenefitInKind.tblLUBenefitInKindRow</param>
        /// <param name="rintPKRowJustInserted">ref int</param>
        /// <param name="rlsBLLMessage">ref List<clsBLLMessage></param>
        /// <param name="rcnn">ref SqlConnection</param>
        /// <param name="rtrn">ref SqlTransaction</param>
        /// <returns>Boolean</returns>
        public bool InsertRow(dstLUBenefitInKind.tblLUBenefitInKindRow vdrLUBenefitInKind
                            , ref int rintPKRowJustInserted
                            , ref List<clsBLLMessage> rlsBLLMessage
                            , ref SqlConnection rcnn
                            , ref SqlTransaction rtrn)
        {
            // The insert joins the caller's rcnn/rtrn. The caller owns commit, rollback and
            // disposal.
            bool blnRtn = true;
            clsDALLUBenefitInKind objLUBenefitInKind = new clsDALLUBenefitInKind();
            clsLUBenefitInKindValidate objLUBenefitInKindValidate = new clsLUBenefitInKindValidate();
            try
            {
                //Validate the LUBenefitInKind object before attempting the save
                //Only save if there are no validation errors

                //Validate
                if (objLUBenefitInKindValidate.ValidateLUBenefitInKind(vdrLUBenefitInKind, ref rlsBLLMessage))
                {
                    //Insert
                    blnRtn = objLUBenefitInKind.InsertRow(vdrLUBenefitInKind, ref rintPKRowJustInserted
                                                                , ref rcnn
                                                                , ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// UpdateRow updates a row in the LUBenefitInKind table
        /// </summary>
        /// <param name="vdrLUBenefitInKind">dstLUBenefitInKind.tblLUBenefitInKindRow</param>
        /// <param name="rlsBLLMessage">ref List<clsBLLMessage></param>
        /// <returns>Boolean</returns>
        public bool UpdateRow(dstLUBenefitInKind.tblLUBenefitInKindRow vdrLUBenefitInKind
                            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            // The update is attempted only when clsLUBenefitInKindValidate passes the row.
            bool blnRtn = true;
            clsDALLUBenefitInKind objLUBenefitInKind = new clsDALLUBenefitInKind();
            clsLUBenefitInKindValidate objLUBenefitInKindValidate = new clsLUBenefitInKindValidate();
            try
            {
                //Validate the LUBenefitInKind object before attempting the save
                //Only save if there are no validation errors

                //Validate
                if (objLUBenefitInKindValidate.ValidateLUBenefitInKind(vdrLUBenefitInKind, ref rlsBLLMessage))
                {
                    //Update
                    blnRtn = objLUBenefitInKind.UpdateRow(vdrLUBenefitInKind);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// UpdateRow updates a row in the LUBenefitInKind table within a transaction
        /// </summary>
        /// <param name="vdrLUBenefitInKind">dstLUBenefitInKind.tblLUBenefitInKindRow</param>
        /// <param name="rlsBLLMessage">ref List<clsBLLMessage></param>
        /// <param name="rcnn">ref SqlConnection</param>
        /// <param name="rtrn">ref SqlTransaction</param>
        /// <returns>Boolean</returns>
        public bool UpdateRow(dstLUBenefitInKind.tblLUBenefitInKindRow vdrLUBenefitInKind
                            , ref List<clsBLLMessage> rlsBLLMessage
                            , ref SqlConnection rcnn
                            , ref SqlTransaction rtrn)
        {
            // This is the transactional update, and the transaction is left open whatever the
            // result.
            bool blnRtn = true;
            clsDALLUBenefitInKind objLUBenefitInKind = new clsDALLUBenefitInKind();
            clsLUBenefitInKindValidate objLUBenefitInKindValidate = new clsLUBenefitInKindValidate();
            try
            {
                //Validate the LUBenefitInKind object before attempting the save
                //Only save if there are no validation errors

                //Validate
                if (objLUBenefitInKindValidate.ValidateLUBenefitInKind(vdrLUBenefitInKind, ref rlsBLLMessage))
                {
                    //Update
                    blnRtn = objLUBenefitInKind.UpdateRow(vdrLUBenefitInKind
                                                            , ref rcnn
                                                            , ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// SaveRow saves a row in the LUBenefitInKind table
        /// </summary>
        /// <param name="vdrLUBenefitInKind">dstLUBenefitInKind.tblLUBenefitInKindRow</param>
        /// <param name="rintPKRowJustInserted">ref int</param>
        /// <param name="rlsBLLMessage">ref List<clsBLLMessage></param>
        /// <returns>Boolean</returns>
        public bool SaveRow(dstLUBenefitInKind.tblLUBenefitInKindRow vdrLUBenefitInKind
                            , ref int rintPKRowJustInserted
                            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Unlike the other two classes, this SaveRow goes through this class's own
            // InsertRow/UpdateRow, so validation always runs and rlsBLLMessage is filled on
            // failure.
            bool blnRtn = true;
            try
            {
                //Check if row is new or existing
                //Update or Insert
                if (vdrLUBenefitInKind.lngPKLUBenefitInKind > 0)
                {
                    //Update
                    blnRtn = UpdateRow(vdrLUBenefitInKind, ref rlsBLLMessage);
                }
                else
                {
                    //Insert
                    blnRtn = InsertRow(vdrLUBenefitInKind, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// SaveRow saves a row in the LUBenefitInKind table within a transaction
        /// </summary>
        /// <param name="vdrLUBenefitInKind">dstLUBenefitInKind.tblLUBenefitInKindRow</param>
        /// <param name="rintPKRowJustInserted">ref int</param>
        /// <param name="rlsBLLMessage">ref List<clsBLLMessage></param>
        /// <param name="rcnn">ref SqlConnection</param>
        /// <param name="rtrn">ref SqlTransaction</param>
        /// <returns>Boolean</returns>
        public bool SaveRow(dstLUBenefitInKind.tblLUBenefitInKindRow vdrLUBenefitInKind
                            , ref int rintPKRowJustInserted
                            , ref List<clsBLLMessage> rlsBLLMessage
                            , ref SqlConnection rcnn
                            , ref SqlTransaction rtrn)
        {
            // This is the transactional SaveRow. It validates through the transactional overloads
            // and passes the caller's rcnn/rtrn through unchanged.
            bool blnRtn = true;
            try
            {
                //Check if row is new or existing
                //Update or Insert
                if (vdrLUBenefitInKind.lngPKLUBenefitInKind > 0)
                {
                    //Update
                    blnRtn = UpdateRow(vdrLUBenefitInKind
                                        , ref rlsBLLMessage
                                        , ref rcnn
                                        , ref rtrn);
                }
                else
                {
                    //Insert
                    blnRtn = InsertRow(vdrLUBenefitInKind, ref rintPKRowJustInserted, ref rlsBLLMessage
                                        , ref rcnn
                                        , ref rtrn);
                }
            }
            catch (SqlException SQLexc)
            {
                // Exceptions thrown by the inner Insert/Update overloads have already been
                // rethrown once, and they are rethrown again here.
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }
        #endregion
    }
}
