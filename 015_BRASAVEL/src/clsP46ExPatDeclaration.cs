using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Class for P46ExPatDeclaration Business Logic
    /// </summary>
    public class clsP46ExPatDeclaration
    {
        /// <summary>
        /// GetP46ExPatDeclarationRow selects a row for the primary key from the P46ExPatDeclaration table
        /// </summary>
        /// <param name="vintPK">int</param>
        /// <param name="rdtP46ExPatDeclaration">ref dstP46ExPatDeclaration.tblP46ExPatDeclarationDataTable</param>
        /// <returns>Boolean</returns>
        public bool GetP46ExPatDeclarationRow(int vintPK, ref dstP46ExPatDeclaration.tblP46ExPatDeclarationDataTable rdtP46ExPatDeclaration)
        {
            // blnRtn is only read when no exception escapes. Every catch below sets it to false
            // and then rethrows, so on a failure the caller gets the exception and never a false
            // return.
            bool blnRtn = true;
            // A new data-layer object is created on each call, so this class keeps no connection
            // or state between calls.
            clsDALP46ExPatDeclaration objP46ExPatDeclaration = new clsDALP46ExPatDeclaration();
            try
            {
                // The return value and the contents of rdtP46ExPatDeclaration come straight from
                // the data layer. This method does not check whether a row was found.
                blnRtn = objP46ExPatDeclaration.SelectRow(vintPK
                                , ref rdtP46ExPatDeclaration);
            }
            catch (SqlException SQLexc)
            {
                // Setting false here has no visible effect because the next line rethrows. The
                // SqlException still reaches the caller.
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            // Reached only when the data layer did not throw.
            return blnRtn;

        }


        /// <summary>
        /// GetP46ExPatDeclarationRows selects all rows from the P46ExPatDeclaration table
        /// </summary>
        /// <param name="rdtP46ExPatDeclaration">ref dstP46ExPatDeclaration.tblP46ExPatDeclarationDataTable</param>
        /// <returns>Boolean</returns>
        public bool GetP46ExPatDeclarationRows(ref dstP46ExPatDeclaration.tblP46ExPatDeclarationDataTable rdtP46ExPatDeclaration)
        {
            bool blnRtn = true;
            clsDALP46ExPatDeclaration objP46ExPatDeclaration = new clsDALP46ExPatDeclaration();
            try
            {
                // The caller's table is passed by ref, so the data layer may fill it or replace
                // it.
                blnRtn = objP46ExPatDeclaration.SelectRows(ref rdtP46ExPatDeclaration);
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
        /// DeleteP46ExPatDeclarationRow deletes a row for the primary key from the P46ExPatDeclaration table
        /// </summary>
        /// <param name="vintPK">int</param>
        /// <returns>Boolean</returns>
        public bool DeleteP46ExPatDeclarationRow(int vintPK)
        {
            bool blnRtn = true;
            clsDALP46ExPatDeclaration objP46ExPatDeclaration = new clsDALP46ExPatDeclaration();
            try
            {
                // No validation or BLL messages are involved in deletes. The result is whatever
                // the data layer reports for this key.
                blnRtn = objP46ExPatDeclaration.DeleteRow(vintPK);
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
        /// DeleteP46ExPatDeclarationRows deletes all rows from the P46ExPatDeclaration table
        /// </summary>
        /// <returns>Boolean</returns>
        public bool DeleteP46ExPatDeclarationRows()
        {
            bool blnRtn = true;
            clsDALP46ExPatDeclaration objP46ExPatDeclaration = new clsDALP46ExPatDeclaration();
            try
            {
                // This removes every row in the table in a single call, with no filter and no
                // validation.
                blnRtn = objP46ExPatDeclaration.DeleteRows();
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
        /// InsertRow inserts a row in the P46ExPatDeclaration table
        /// </summary>
        /// <param name="vdrP46ExPatDeclaration">dstP46ExPatDeclaration.tblP46ExPatDeclarationRow</param>
        /// <param name="rintPKRowJustInserted">ref int</param>
        /// <param name="rlsBLLMessage">ref List<clsBLLMessage></param>
        /// <returns>Boolean</returns>
        public bool InsertRow(dstP46ExPatDeclaration.tblP46ExPatDeclarationRow vdrP46ExPatDeclaration
                            , ref int rintPKRowJustInserted
                            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            // This returns false in two cases: validation fails (with messages added to
            // rlsBLLMessage) or the data layer reports false. Callers must check rlsBLLMessage to
            // tell the two apart.
            bool blnRtn = true;
            clsDALP46ExPatDeclaration objP46ExPatDeclaration = new clsDALP46ExPatDeclaration();
            // The validator is created here and checks the row before it is inserted.
            clsP46ExPatDeclarationValidate objP46ExPatDeclarationValidate = new clsP46ExPatDeclarationValidate();
            try
            {
                //Validate the P46ExPatDeclaration object before attempting the save
                //Only save if there are no validation errors

                //Validate
                if (objP46ExPatDeclarationValidate.ValidateP46ExPatDeclaration(vdrP46ExPatDeclaration, ref rlsBLLMessage))
                {
                    //Insert
                    blnRtn = objP46ExPatDeclaration.InsertRow(vdrP46ExPatDeclaration, ref rintPKRowJustInserted);
                }
                else
                {
                    // When validation fails, nothing is written and rintPKRowJustInserted keeps
                    // the value the caller passed in.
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
        /// InsertRow inserts a row in the P46ExPatDeclaration table within a transaction
        /// </summary>
        /// <param name="vdrP46ExPatDeclaration">dstP46ExPatDeclaration.tblP46ExPatDeclarationRow</param>
        /// <param name="rintPKRowJustInserted">ref int</param>
        /// <param name="rlsBLLMessage">ref List<clsBLLMessage></param>
        /// <param name="rcnn">ref SqlConnection</param>
        /// <param name="rtrn">ref SqlTransaction</param>
        /// <returns>Boolean</returns>
        public bool InsertRow(dstP46ExPatDeclaration.tblP46ExPatDeclarationRow vdrP46ExPatDeclaration
                            , ref int rintPKRowJustInserted
                            , ref List<clsBLLMessage> rlsBLLMessage
                            , ref SqlConnection rcnn
                            , ref SqlTransaction rtrn)
        {
            // This overload enlists in the caller's connection and transaction. Committing or
            // rolling back stays with the caller, including after a false return.
            bool blnRtn = true;
            clsDALP46ExPatDeclaration objP46ExPatDeclaration = new clsDALP46ExPatDeclaration();
            clsP46ExPatDeclarationValidate objP46ExPatDeclarationValidate = new clsP46ExPatDeclarationValidate();
            try
            {
                //Validate the P46ExPatDeclaration object before attempting the save
                //Only save if there are no validation errors

                //Validate
                if (objP46ExPatDeclarationValidate.ValidateP46ExPatDeclaration(vdrP46ExPatDeclaration, ref rlsBLLMessage))
                {
                    //Insert
                    blnRtn = objP46ExPatDeclaration.InsertRow(vdrP46ExPatDeclaration, ref rintPKRowJustInserted
                                                                , ref rcnn
                                                                , ref rtrn);
                }
                else
                {
                    // When validation fails, nothing is written inside the transaction, but the
                    // transaction is left open for the caller.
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
        /// UpdateRow updates a row in the P46ExPatDeclaration table
        /// </summary>
        /// <param name="vdrP46ExPatDeclaration">dstP46ExPatDeclaration.tblP46ExPatDeclarationRow</param>
        /// <param name="rlsBLLMessage">ref List<clsBLLMessage></param>
        /// <returns>Boolean</returns>
        public bool UpdateRow(dstP46ExPatDeclaration.tblP46ExPatDeclarationRow vdrP46ExPatDeclaration
                            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            // This returns false if validation fails, in which case the data layer is never
            // called, or if the data layer update returns false.
            bool blnRtn = true;
            clsDALP46ExPatDeclaration objP46ExPatDeclaration = new clsDALP46ExPatDeclaration();
            clsP46ExPatDeclarationValidate objP46ExPatDeclarationValidate = new clsP46ExPatDeclarationValidate();
            try
            {
                //Validate the P46ExPatDeclaration object before attempting the save
                //Only save if there are no validation errors

                //Validate
                if (objP46ExPatDeclarationValidate.ValidateP46ExPatDeclaration(vdrP46ExPatDeclaration, ref rlsBLLMessage))
                {
                    //Update
                    blnRtn = objP46ExPatDeclaration.UpdateRow(vdrP46ExPatDeclaration);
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
        /// UpdateRow updates a row in the P46ExPatDeclaration table within a transaction
        /// </summary>
        /// <param name="vdrP46ExPatDeclaration">dstP46ExPatDeclaration.tblP46ExPatDeclarationRow</param>
        /// <param name="rlsBLLMessage">ref List<clsBLLMessage></param>
        /// <param name="rcnn">ref SqlConnection</param>
        /// <param name="rtrn">ref SqlTransaction</param>
        /// <returns>Boolean</returns>
        public bool UpdateRow(dstP46ExPatDeclaration.tblP46ExPatDeclarationRow vdrP46ExPatDeclaration
                            , ref List<clsBLLMessage> rlsBLLMessage
                            , ref SqlConnection rcnn
                            , ref SqlTransaction rtrn)
        {
            // The row is updated within the caller's rcnn/rtrn, and ownership of both stays with
            // the caller.
            bool blnRtn = true;
            clsDALP46ExPatDeclaration objP46ExPatDeclaration = new clsDALP46ExPatDeclaration();
            clsP46ExPatDeclarationValidate objP46ExPatDeclarationValidate = new clsP46ExPatDeclarationValidate();
            try
            {
                //Validate the P46ExPatDeclaration object before attempting the save
                //Only save if there are no validation errors

                //Validate
                if (objP46ExPatDeclarationValidate.ValidateP46ExPatDeclaration(vdrP46ExPatDeclaration, ref rlsBLLMessage))
                {
                    //Update
                    blnRtn = objP46ExPatDeclaration.UpdateRow(vdrP46ExPatDeclaration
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
        /// SaveRow saves a row in the P46ExPatDeclaration table
        /// </summary>
        /// <param name="vdrP46ExPatDeclaration">dstP46ExPatDeclaration.tblP46ExPatDeclarationRow</param>
        /// <param name="rintPKRowJustInserted">ref int</param>
        /// <param name="rlsBLLMessage">ref List<clsBLLMessage></param>
        /// <returns>Boolean</returns>
        public bool SaveRow(dstP46ExPatDeclaration.tblP46ExPatDeclarationRow vdrP46ExPatDeclaration
                            , ref int rintPKRowJustInserted
                            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            // SaveRow goes through UpdateRow or InsertRow, which validate with
            // clsP46ExPatDeclarationValidate first, so rlsBLLMessage is filled when validation
            // fails and nothing is written.
            bool blnRtn = true;
            // The choice between update and insert rests only on the primary key. Any value above
            // 0 counts as an existing row, and 0 or a negative value means a new row.
            try
            {
                //Check if row is new or existing
                //Update or Insert
                if (vdrP46ExPatDeclaration.lngPKP46ExPatDeclaration > 0)
                {
                    //Update
                    blnRtn = UpdateRow(vdrP46ExPatDeclaration, ref rlsBLLMessage);
                }
                else
                {
                    //Insert
                    blnRtn = InsertRow(vdrP46ExPatDeclaration, ref rintPKRowJustInserted, ref rlsBLLMessage);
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
        /// SaveRow saves a row in the P46ExPatDeclaration table within a transaction
        /// </summary>
        /// <param name="vdrP46ExPatDeclaration">dstP46ExPatDeclaration.tblP46ExPatDeclarationRow</param>
        /// <param name="rintPKRowJustInserted">ref int</param>
        /// <param name="rlsBLLMessage">ref List<clsBLLMessage></param>
        /// <param name="rcnn">ref SqlConnection</param>
        /// <param name="rtrn">ref SqlTransaction</param>
        /// <returns>Boolean</returns>
        public bool SaveRow(dstP46ExPatDeclaration.tblP46ExPatDeclarationRow vdrP46ExPatDeclaration
                            , ref int rintPKRowJustInserted
                            , ref List<clsBLLMessage> rlsBLLMessage
                            , ref SqlConnection rcnn
                            , ref SqlTransaction rtrn)
        {
            // This is the transactional form of SaveRow. It also validates first, through the
            // transactional UpdateRow or InsertRow, which pass rcnn/rtrn to the data layer.
            bool blnRtn = true;
            try
            {
                //Check if row is new or existing
                //Update or Insert
                if (vdrP46ExPatDeclaration.lngPKP46ExPatDeclaration > 0)
                {
                    //Update
                    blnRtn = UpdateRow(vdrP46ExPatDeclaration, ref rlsBLLMessage
                                                                , ref rcnn
                                                                , ref rtrn);
                }
                else
                {
                    //Insert
                    blnRtn = InsertRow(vdrP46ExPatDeclaration, ref rintPKRowJustInserted, ref rlsBLLMessage
                                                    , ref rcnn
                                                    , ref rtrn);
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
        /// GetRowsByFKEmployee selects rows from the P46ExPatDeclaration table by the employee foreign key
        /// </summary>
        /// <param name="vintFK">int</param>
        /// <param name="rdtP46ExPatDeclaration">dstP46ExPatDeclaration.tblP46ExPatDeclarationDataTable</param>
        /// <returns>Boolean</returns>
        public bool GetRowsByFKEmployee(int vintFK
                                        , ref dstP46ExPatDeclaration.tblP46ExPatDeclarationDataTable rdtP46ExPatDeclaration)
        {
            // vintFK is the employee key. The rows for that employee are loaded into the caller's
            // table.
            bool blnRtn = true;
            clsDALP46ExPatDeclaration objP46ExPatDeclaration = new clsDALP46ExPatDeclaration();
            try
            {
                blnRtn = objP46ExPatDeclaration.SelectByFKEmployee(vintFK
                                                                    , ref rdtP46ExPatDeclaration);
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
        /// DeleteRowsByFKEmployee deletes all rows from the P46ExPatDeclaration table with the employee foreign key
        /// </summary>
        /// <param name="vintFK">int</param>
        /// <returns>Boolean</returns>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnRtn = true;
            clsDALP46ExPatDeclaration objP46ExPatDeclaration = new clsDALP46ExPatDeclaration();
            try
            {
                // This deletes every declaration row for the employee in a single call, without a
                // transaction parameter.
                blnRtn = objP46ExPatDeclaration.DeleteByFKEmployee(vintFK);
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

    }

}
