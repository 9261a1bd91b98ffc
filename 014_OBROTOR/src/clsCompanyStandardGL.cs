/*
 * Business-layer entry points for CompanyStandardGL rows. Each public method builds its own
 * clsDALCompanyStandardGL, forwards its arguments to one matching DAL method and returns that
 * method's bool. Reads fill a caller-owned tblCompanyStandardGLDataTable passed by ref. Deletes
 * take a primary key, no key, or one foreign-key value. InsertRow and UpdateRow first run
 * clsCompanyStandardGLValidate.ValidateCompanyStandardGL against the caller's message list and
 * reach the DAL only if it passes, while SaveRow chooses insert or update from the row's key.
 * Overloads with SqlConnection and SqlTransaction pass the caller's connection and transaction to
 * the DAL, and any exception raised below reaches the caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// The class declares no fields; every method creates the collaborators it needs. An instance
    /// can therefore be kept and reused or created per call, and either way nothing from one call
    /// affects the next.
    /// </summary>
    public class clsCompanyStandardGL
    {
        #region Select Methods
        /// <summary>
        /// Looks up one row by primary key through SelectRow. The table goes on by ref, so the DAL
        /// works on the caller's own variable, and the caller reads the result from that variable
        /// after return. vintPK is not range-checked here: a zero or negative key reaches the DAL
        /// as is, and the DAL's bool is passed back unchanged.
        /// </summary>
        public bool GetCompanyStandardGLRow(int vintPK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            // The DAL object is created before the try, so an exception from its constructor
            // bypasses both catch blocks and reaches the caller directly.
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                // The returned bool and the contents of rdtCompanyStandardGL are separate results.
                // Anything the DAL put in the table stays there whatever bool comes back.
                blnRtn = objDALCompanyStandardGL.SelectRow(vintPK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                // SqlException must be caught ahead of the general Exception clause. It derives
                // from Exception, so swapping the two clauses would not compile. Both clauses
                // rethrow the same exception object, so a database error reaches the caller as an
                // exception rather than as a false result.
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        } 

        /// <summary>
        /// SelectRows receives no filter, so which rows end up in the caller's table is decided
        /// entirely by the DAL. This wrapper adds no filtering or ordering, and it does not clear
        /// the table first.
        /// </summary>
        public bool GetCompanyStandardGLRows(ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectRows(ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }
        #endregion

        #region Delete Methods
        /// <summary>
        /// Forwards the primary key to DeleteRow with no existence check beforehand. Whether a key
        /// that matches nothing yields true or false is up to the DAL, and the answer is returned
        /// untouched.
        /// </summary>
        public bool DeleteCompanyStandardGLRow(int vintPK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteRow(vintPK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }  

        /// <summary>
        /// Takes no argument, so nothing here narrows the scope that DeleteRows applies. Callers
        /// wanting a single row should use DeleteCompanyStandardGLRow with a key instead.
        /// </summary>
        public bool DeleteCompanyStandardGLRows()
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteRows();
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }
        #endregion

        #region Insert Methods
        /// <summary>
        /// Validates before inserting. ValidateCompanyStandardGL gets the row and the caller's
        /// message list by ref, so it can add clsBLLMessage entries or replace the list. The DAL
        /// insert runs only when validation returns true, and only then can rintPKRowJustInserted
        /// receive a new key. On failed validation the key argument keeps whatever value the caller
        /// passed in, and the method returns false.
        /// </summary>
        public bool InsertRow(dstCompanyStandardGL.tblCompanyStandardGLRow vdrCompanyStandardGL, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            // The validator is created per call like the DAL object, and outside the try, so a
            // failure constructing it is not routed through the catch blocks.
            clsCompanyStandardGLValidate objCompanyStandardGLValidate = new clsCompanyStandardGLValidate();
            try
            {
                // The order matters: inserting first would store a row the validator could reject.
                // Traced: validation returns false, the DAL insert is skipped, the method returns
                // false, and rlsBLLMessage holds whatever the validator put there.
                if (objCompanyStandardGLValidate.ValidateCompanyStandardGL(vdrCompanyStandardGL, ref rlsBLLMessage))
                {
                    blnRtn = objDALCompanyStandardGL.InsertRow(vdrCompanyStandardGL, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRtn = false; //validation issue
                }
            }
            catch (SqlException sex)
            {
                // The validator call sits inside the try, so an exception from validation lands in
                // these same catch blocks and is rethrown like a DAL failure.
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        } 
        #endregion
            
        #region Insert in transaction
            /// <summary>
            /// Same validate-then-insert order, but the DAL insert also receives the caller's
            /// SqlConnection and SqlTransaction by ref. Nothing in this method opens, commits,
            /// rolls back or closes them. After a true result, a false result or an exception, the
            /// transaction is in whatever state the DAL left it.
            /// </summary>
            public bool InsertRow(dstCompanyStandardGL.tblCompanyStandardGLRow vdrCompanyStandardGL, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
              {
                  bool blnRtn = true;
                  clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
                  clsCompanyStandardGLValidate objCompanyStandardGLValidate = new clsCompanyStandardGLValidate();
                  try
                  {
                      // When validation fails, the DAL insert is never reached, so no statement
                      // for this row is sent on rtrn. Work already done on the transaction is left
                      // exactly as it was.
                      if (objCompanyStandardGLValidate.ValidateCompanyStandardGL(vdrCompanyStandardGL, ref rlsBLLMessage))
                      {
                          // Because rcnn and rtrn are passed by ref, the DAL is able to assign new
                          // objects to the caller's variables. Callers should read their own
                          // variables after the call rather than rely on an earlier copy.
                          blnRtn = objDALCompanyStandardGL.InsertRow(vdrCompanyStandardGL, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                      }
                      else
                      {
                          blnRtn = false; //validation issue
                      }
                  }
                  catch (SqlException sex)
                  {
                      // No cleanup runs on the way out. A rethrown exception leaves rcnn and rtrn
                      // as they were when the DAL threw.
                      blnRtn = false;
                      throw sex;
                  }
                  catch (Exception ex)
                  {
                      blnRtn = false;
                      throw ex;
                  }
                  return blnRtn;
              }
        #endregion

        #region UpdateRow
        /// <summary>
        /// Applies the same guard as InsertRow: the row goes to the DAL UpdateRow only after
        /// ValidateCompanyStandardGL returns true. Unlike InsertRow, there is no key output
        /// parameter, and the only results are the bool and any messages in rlsBLLMessage.
        /// </summary>
        public bool UpdateRow(dstCompanyStandardGL.tblCompanyStandardGLRow vdrCompanyStandardGL, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            clsCompanyStandardGLValidate objCompanyStandardGLValidate = new clsCompanyStandardGLValidate();
            try
            {
                // Traced: if the validator returns true and the DAL update returns false, the
                // caller gets false, the same bool a failed validation produces. rlsBLLMessage is
                // the only place where the validator's findings appear.
                if (objCompanyStandardGLValidate.ValidateCompanyStandardGL(vdrCompanyStandardGL, ref rlsBLLMessage))
                {
                    blnRtn = objDALCompanyStandardGL.UpdateRow(vdrCompanyStandardGL);
                }
                else
                {
                    blnRtn = false; //validation issue
                }
            }
            catch (SqlException sex)
            {
                // SqlException from either the validator or the DAL update is rethrown here. Other
                // exception types go to the second clause and are rethrown the same way.
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }
        #endregion
            
        #region Update in transaction
            /// <summary>
            /// Transactional form of UpdateRow. Validation runs first, then the DAL update receives
            /// the caller's connection and transaction by ref. This method neither commits nor
            /// rolls back, so one transaction can carry several updates made through repeated
            /// calls.
            /// </summary>
            public bool UpdateRow(dstCompanyStandardGL.tblCompanyStandardGLRow vdrCompanyStandardGL, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
                           {
                               bool blnRtn = true;
                               clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
                               clsCompanyStandardGLValidate objCompanyStandardGLValidate = new clsCompanyStandardGLValidate();
                               try
                               {
                                   // A failed validation returns false before rcnn or rtrn is
                                   // handed to the DAL. The caller's transaction receives nothing
                                   // for this row.
                                   if (objCompanyStandardGLValidate.ValidateCompanyStandardGL(vdrCompanyStandardGL, ref rlsBLLMessage))
                                   {
                                       blnRtn = objDALCompanyStandardGL.UpdateRow(vdrCompanyStandardGL, ref rcnn, ref rtrn);
                                   }
                                   else
                                   {
                                       blnRtn = false; //validation issue
                                   }
                               }
                               catch (SqlException sex)
                               {
                                   // Exceptions are rethrown without touching rtrn. Any rollback
                                   // has to happen in code outside this method.
                                   blnRtn = false;
                                   throw sex;
                               }
                               catch (Exception ex)
                               {
                                   blnRtn = false;
                                   throw ex;
                               }
                               return blnRtn;
                           }
        #endregion

        #region SaveRow
        /// <summary>
        /// Chooses the DAL write from lngPKCompanyStandardGL: above zero means update, anything
        /// else means insert. Traced: with 17, the DAL UpdateRow runs and rintPKRowJustInserted is
        /// not passed on; with 0, the DAL InsertRow runs and can set rintPKRowJustInserted. No
        /// validator object is created here, unlike InsertRow and UpdateRow, so the row goes
        /// straight to the DAL.
        /// </summary>
        public bool SaveRow(dstCompanyStandardGL.tblCompanyStandardGLRow vdrCompanyStandardGL, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                // The test is strictly greater than zero, so a negative key such as -1 is treated
                // like 0 and sent to InsertRow.
                if (vdrCompanyStandardGL.lngPKCompanyStandardGL > 0)
                    blnRtn = objDALCompanyStandardGL.UpdateRow(vdrCompanyStandardGL);
                else
                    blnRtn = objDALCompanyStandardGL.InsertRow(vdrCompanyStandardGL, ref rintPKRowJustInserted);
            }
            catch (SqlException sex)
            {
                // Both write paths share these catch blocks. A SqlException from either the update
                // or the insert is rethrown unchanged.
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;      
        }
        #endregion
            
        #region Save in transaction
            /// <summary>
            /// Transactional SaveRow. It applies the same key test, and whichever DAL write is
            /// chosen receives the caller's SqlConnection and SqlTransaction by ref. Nothing here
            /// commits, rolls back or closes them.
            /// </summary>
            public bool SaveRow(dstCompanyStandardGL.tblCompanyStandardGLRow vdrCompanyStandardGL, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
              {
                  bool blnRtn = true;
                  clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
                  try
                  {
                      // Rows that already carry a key and rows with 0 can pass through this one
                      // method on a shared transaction. Each row is updated or inserted according
                      // to its own key, as in the non-transactional SaveRow.
                      if (vdrCompanyStandardGL.lngPKCompanyStandardGL > 0)
                          blnRtn = objDALCompanyStandardGL.UpdateRow(vdrCompanyStandardGL, ref rcnn, ref rtrn);
                      else
                          blnRtn = objDALCompanyStandardGL.InsertRow(vdrCompanyStandardGL, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                  }
                  catch (SqlException sex)
                  {
                      // The rethrow leaves the transaction as the DAL left it. Whatever earlier
                      // rows wrote on rtrn is untouched here.
                      blnRtn = false;
                      throw sex;
                  }
                  catch (Exception ex)
                  {
                      blnRtn = false;
                      throw ex;
                  }
                  return blnRtn;      
              }
        #endregion

        #region ParentTable Queries
        
        /// <summary>
        /// Parent-key lookups start here. Each one forwards vintFK and the caller's table to one
        /// SelectByFK method of the DAL and returns its bool as is. This one targets Company, the
        /// only lookup without a BS_ or PL_ prefix.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                // No filtering is added, so after the call rdtCompanyStandardGL holds exactly what
                // SelectByFKCompany put there or left there.
                blnRtn = objDALCompanyStandardGL.SelectByFKCompany(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// vintFK goes to SelectByFKBS_TaxPaid without a range check. Zero or negative values reach
        /// the DAL, and its answer for them is returned here.
        /// </summary>
        public bool GetRowsByFKBS_TaxPaid(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKBS_TaxPaid(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// The table is passed on by ref, so rows added by SelectByFKBS_NetEmployeeNI, or a new
        /// table it assigns, appear through the caller's own variable.
        /// </summary>
        public bool GetRowsByFKBS_NetEmployeeNI(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKBS_NetEmployeeNI(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// A PL_ lookup with the same NetEmployerNI suffix appears further down. The two call
        /// different DAL methods, so a key only means something for the column named by the method
        /// chosen.
        /// </summary>
        public bool GetRowsByFKBS_NetEmployerNI(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKBS_NetEmployerNI(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// A fresh DAL object per call means back-to-back lookups share no DAL instance. Since no
        /// connection is passed in, SelectByFKBS_EmployeePension obtains whatever connection it
        /// uses for itself.
        /// </summary>
        public bool GetRowsByFKBS_EmployeePension(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKBS_EmployeePension(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Both BS_ and PL_ have an EmployerPension lookup, and only the prefix selects
        /// SelectByFKBS_EmployerPension here. Mixing the two up still compiles but queries a
        /// different key.
        /// </summary>
        public bool GetRowsByFKBS_EmployerPension(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKBS_EmployerPension(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Returns true only when SelectByFKBS_StudentLoan returns true. An exception from that
        /// call is rethrown, not turned into false. No PL_ lookup shares this suffix.
        /// </summary>
        public bool GetRowsByFKBS_StudentLoan(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKBS_StudentLoan(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// The signature has no SqlConnection or SqlTransaction, so this read cannot be given a
        /// caller's open transaction the way the InsertRow, UpdateRow and SaveRow overloads can.
        /// </summary>
        public bool GetRowsByFKBS_NetPay(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKBS_NetPay(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// No SSPCompensation lookup exists under either prefix, so SSPRecovery stands alone. Its
        /// PL_ twin is GetRowsByFKPL_SSPRecovery.
        /// </summary>
        public bool GetRowsByFKBS_SSPRecovery(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKBS_SSPRecovery(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// This starts the BS_ Recovery and Compensation pairs for SMP, SAP, SPP and ASP. Each pair
        /// is repeated with the PL_ prefix later in this region.
        /// </summary>
        public bool GetRowsByFKBS_SMPRecovery(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKBS_SMPRecovery(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// The wrapper is tied to SelectByFKBS_SMPCompensation by name alone, so renaming either
        /// side means renaming the other in step.
        /// </summary>
        public bool GetRowsByFKBS_SMPCompensation(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKBS_SMPCompensation(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Even if the DAL both fills the table and returns false, the caller still sees the filled
        /// table. The bool and the table come back independently.
        /// </summary>
        public bool GetRowsByFKBS_SAPRecovery(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKBS_SAPRecovery(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// The DAL object is created outside the try, so a failure constructing it skips both catch
        /// blocks and reaches the caller directly.
        /// </summary>
        public bool GetRowsByFKBS_SAPCompensation(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKBS_SAPCompensation(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// The table is not cleared before SelectByFKBS_SPPRecovery runs. Whether rows from an
        /// earlier lookup into the same table survive depends on the DAL.
        /// </summary>
        public bool GetRowsByFKBS_SPPRecovery(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKBS_SPPRecovery(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// A null rdtCompanyStandardGL is forwarded as null. This method does not create a table
        /// for the caller.
        /// </summary>
        public bool GetRowsByFKBS_SPPCompensation(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKBS_SPPCompensation(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// SqlException is caught before Exception because the more derived type must come first.
        /// Either way the same exception object is rethrown to the caller.
        /// </summary>
        public bool GetRowsByFKBS_ASPRecovery(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKBS_ASPRecovery(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Closes the BS_ ASP pair. The PL_ side carries an ASPPaid lookup as well, which has no
        /// BS_ counterpart.
        /// </summary>
        public bool GetRowsByFKBS_ASPCompensation(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKBS_ASPCompensation(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// On the PL_ side the nearest neighbour is PL_AEOAdminCharges, not a same-named
        /// AEODeductions lookup, so the two are not interchangeable.
        /// </summary>
        public bool GetRowsByFKBS_AEODeductions(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKBS_AEODeductions(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// This is the last BS_ lookup before the PL_ block, and no PL_ lookup has this suffix. The
        /// matching delete is DeleteRowsByFKBS_LoanDeductions.
        /// </summary>
        public bool GetRowsByFKBS_LoanDeductions(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKBS_LoanDeductions(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// The PL_ lookups start here and follow the same forwarding pattern. PL_BasicPay has no
        /// BS_ counterpart.
        /// </summary>
        public bool GetRowsByFKPL_BasicPay(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKPL_BasicPay(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// No validation runs on reads. vintFK reaches SelectByFKPL_TotalGrossPay exactly as given.
        /// </summary>
        public bool GetRowsByFKPL_TotalGrossPay(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKPL_TotalGrossPay(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// This is the PL_ half of the EmployerPension pair, and it calls
        /// SelectByFKPL_EmployerPension, not the BS_ method.
        /// </summary>
        public bool GetRowsByFKPL_EmployerPension(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKPL_EmployerPension(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// This is the PL_ half of the NetEmployerNI pair. Both halves take an int key and a table
        /// by ref, so a wrong choice between them is not caught at compile time.
        /// </summary>
        public bool GetRowsByFKPL_NetEmployerNI(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKPL_NetEmployerNI(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Only the PL_ prefix has an AEOAdminCharges lookup. Its result is passed back just as
        /// SelectByFKPL_AEOAdminCharges returns it.
        /// </summary>
        public bool GetRowsByFKPL_AEOAdminCharges(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKPL_AEOAdminCharges(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// The first of the PL_ Paid lookups (SSP, SMP, SAP, SPP, ASP, and ShPP at the end of the
        /// region). None of these has a BS_ twin.
        /// </summary>
        public bool GetRowsByFKPL_SSPPaid(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKPL_SSPPaid(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// blnRtn takes the value of SelectByFKPL_SMPPaid on the normal path. On the exception
        /// path, the method exits by rethrowing instead of returning.
        /// </summary>
        public bool GetRowsByFKPL_SMPPaid(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKPL_SMPPaid(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Each call creates and drops its own DAL object. Calling many of these lookups in a loop
        /// creates one DAL instance per call.
        /// </summary>
        public bool GetRowsByFKPL_SAPPaid(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKPL_SAPPaid(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// The method is an instance member even though it uses no instance state, so callers need
        /// a clsCompanyStandardGL object to reach it.
        /// </summary>
        public bool GetRowsByFKPL_SPPPaid(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKPL_SPPPaid(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// ASPPaid sits only on the PL_ side, and it is the last Paid lookup before the PL_
        /// Recovery and Compensation pairs.
        /// </summary>
        public bool GetRowsByFKPL_ASPPaid(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKPL_ASPPaid(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// This is the PL_ twin of GetRowsByFKBS_SSPRecovery. As on the BS_ side, it has no
        /// Compensation partner.
        /// </summary>
        public bool GetRowsByFKPL_SSPRecovery(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKPL_SSPRecovery(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Begins the PL_ SMP pair, mirroring the BS_ SMP methods above but reaching
        /// SelectByFKPL_SMPRecovery.
        /// </summary>
        public bool GetRowsByFKPL_SMPRecovery(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKPL_SMPRecovery(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Any rows SelectByFKPL_SMPCompensation adds to the caller's table remain there even if an
        /// exception is thrown afterwards, since the table is shared by ref.
        /// </summary>
        public bool GetRowsByFKPL_SMPCompensation(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKPL_SMPCompensation(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// vintFK is an int here, as in every lookup, and is not converted or checked before the
        /// PL_SAPRecovery query.
        /// </summary>
        public bool GetRowsByFKPL_SAPRecovery(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKPL_SAPRecovery(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Completes the PL_ SAP pair. The matching delete further down is
        /// DeleteRowsByFKPL_SAPCompensation.
        /// </summary>
        public bool GetRowsByFKPL_SAPCompensation(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKPL_SAPCompensation(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Begins the PL_ SPP pair. Like the others, it wraps the DAL call in the two rethrowing
        /// catch clauses and adds no logic of its own.
        /// </summary>
        public bool GetRowsByFKPL_SPPRecovery(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKPL_SPPRecovery(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Completes the PL_ SPP pair. The bool from SelectByFKPL_SPPCompensation is the whole
        /// result besides the table contents.
        /// </summary>
        public bool GetRowsByFKPL_SPPCompensation(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKPL_SPPCompensation(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Begins the PL_ ASP pair, which together with PL_ASPPaid gives three PL_ lookups for ASP.
        /// </summary>
        public bool GetRowsByFKPL_ASPRecovery(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKPL_ASPRecovery(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Completes the PL_ ASP pair. The caller's table reference passes straight through to
        /// SelectByFKPL_ASPCompensation.
        /// </summary>
        public bool GetRowsByFKPL_ASPCompensation(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKPL_ASPCompensation(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// The name PLSalarayExchange has no underscore after PL and is spelled as shown. It must
        /// match the DAL method SelectByFKPLSalarayExchange exactly, so a rename on one side breaks
        /// the build until the other follows.
        /// </summary>
        public bool GetRowsByFKPLSalarayExchange(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKPLSalarayExchange(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// The ShPP lookups come after PLSalarayExchange rather than grouped with the other BS_
        /// entries. This one forwards to SelectByFKBS_ShPPRecovery.
        /// </summary>
        public bool GetRowsByFKBS_ShPPRecovery(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKBS_ShPPRecovery(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Completes the BS_ ShPP pair. As with the other pairs, recovery and compensation go to
        /// separate DAL methods.
        /// </summary>
        public bool GetRowsByFKBS_ShPPCompensation(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKBS_ShPPCompensation(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Begins the PL_ ShPP group, which has three lookups: Recovery, Compensation and Paid.
        /// </summary>
        public bool GetRowsByFKPL_ShPPRecovery(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKPL_ShPPRecovery(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// The second PL_ ShPP lookup. Its bool and table results are handled the same way as in
        /// the Recovery method above it.
        /// </summary>
        public bool GetRowsByFKPL_ShPPCompensation(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKPL_ShPPCompensation(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// The final parent-key lookup. It returns the bool from SelectByFKPL_ShPPPaid, and
        /// DeleteRowsByFKPL_ShPPPaid is its matching delete.
        /// </summary>
        public bool GetRowsByFKPL_ShPPPaid(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.SelectByFKPL_ShPPPaid(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }
        #endregion
        #region Foreign Key Deletes
        
        /// <summary>
        /// The foreign-key deletes start here. Every GetRowsByFK method above has a DeleteRowsByFK
        /// method with the same suffix, in the same order. This one passes vintFK to
        /// DeleteByFKCompany and returns its bool.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                // There is no confirmation or validation step before the delete. Calling the
                // matching GetRowsByFKCompany first is the way to see which rows the DAL returns
                // for this key.
                blnRtn = objDALCompanyStandardGL.DeleteByFKCompany(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// This overload takes no connection or transaction. A delete here cannot be tied through
        /// this class to the transactional InsertRow, UpdateRow or SaveRow calls.
        /// </summary>
        public bool DeleteRowsByFKBS_TaxPaid(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKBS_TaxPaid(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// vintFK goes to DeleteByFKBS_NetEmployeeNI unchecked, so zero or negative keys reach the
        /// DAL as given.
        /// </summary>
        public bool DeleteRowsByFKBS_NetEmployeeNI(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKBS_NetEmployeeNI(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// The BS_ NetEmployerNI delete, distinct from DeleteRowsByFKPL_NetEmployerNI below.
        /// Choosing the wrong prefix deletes by a different key column.
        /// </summary>
        public bool DeleteRowsByFKBS_NetEmployerNI(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKBS_NetEmployerNI(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Returns the DAL's bool as is. A SqlException from DeleteByFKBS_EmployeePension is
        /// rethrown, not reported as false.
        /// </summary>
        public bool DeleteRowsByFKBS_EmployeePension(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKBS_EmployeePension(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// The DAL object is created outside the try, so a failure constructing it reaches the
        /// caller without passing through the catch clauses.
        /// </summary>
        public bool DeleteRowsByFKBS_EmployerPension(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKBS_EmployerPension(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// No PL_ StudentLoan delete exists, so this method is the only one for this suffix.
        /// </summary>
        public bool DeleteRowsByFKBS_StudentLoan(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKBS_StudentLoan(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Each call builds its own DAL object, so several deletes in a row share no DAL instance
        /// and no transaction from this class.
        /// </summary>
        public bool DeleteRowsByFKBS_NetPay(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKBS_NetPay(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// The BS_ SSPRecovery delete. No SSPCompensation delete exists under either prefix.
        /// </summary>
        public bool DeleteRowsByFKBS_SSPRecovery(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKBS_SSPRecovery(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Begins the BS_ Recovery and Compensation deletes for SMP, SAP, SPP and ASP, in the same
        /// order as the lookups.
        /// </summary>
        public bool DeleteRowsByFKBS_SMPRecovery(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKBS_SMPRecovery(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// The outcome depends only on DeleteByFKBS_SMPCompensation. This wrapper does not count or
        /// report affected rows.
        /// </summary>
        public bool DeleteRowsByFKBS_SMPCompensation(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKBS_SMPCompensation(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// SqlException is caught ahead of Exception, as the language requires for a derived type.
        /// Both clauses rethrow the same object.
        /// </summary>
        public bool DeleteRowsByFKBS_SAPRecovery(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKBS_SAPRecovery(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Completes the BS_ SAP delete pair. Its lookup counterpart is
        /// GetRowsByFKBS_SAPCompensation.
        /// </summary>
        public bool DeleteRowsByFKBS_SAPCompensation(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKBS_SAPCompensation(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// This delete runs with no check that vintFK matches anything. Whether an unmatched key
        /// gives true or false is decided in the DAL.
        /// </summary>
        public bool DeleteRowsByFKBS_SPPRecovery(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKBS_SPPRecovery(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Completes the BS_ SPP delete pair. The method body matches the other deletes except for
        /// the DAL method name.
        /// </summary>
        public bool DeleteRowsByFKBS_SPPCompensation(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKBS_SPPCompensation(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Begins the BS_ ASP delete pair. Its PL_ counterparts are further down, next to
        /// DeleteRowsByFKPL_ASPPaid.
        /// </summary>
        public bool DeleteRowsByFKBS_ASPRecovery(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKBS_ASPRecovery(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// blnRtn takes the result of DeleteByFKBS_ASPCompensation on the normal path. The
        /// exception path leaves by rethrow.
        /// </summary>
        public bool DeleteRowsByFKBS_ASPCompensation(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKBS_ASPCompensation(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes by the BS_ AEODeductions key only. PL_AEOAdminCharges has its own separate
        /// delete.
        /// </summary>
        public bool DeleteRowsByFKBS_AEODeductions(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKBS_AEODeductions(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// The last BS_ delete before the PL_ block. No PL_ LoanDeductions delete exists.
        /// </summary>
        public bool DeleteRowsByFKBS_LoanDeductions(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKBS_LoanDeductions(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// The PL_ deletes start here. PL_BasicPay has no BS_ counterpart.
        /// </summary>
        public bool DeleteRowsByFKPL_BasicPay(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKPL_BasicPay(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// This is a single forwarding call. Any cascade or related cleanup would have to happen
        /// inside DeleteByFKPL_TotalGrossPay or the database, not in this method.
        /// </summary>
        public bool DeleteRowsByFKPL_TotalGrossPay(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKPL_TotalGrossPay(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// The PL_ EmployerPension delete, which reaches DeleteByFKPL_EmployerPension and not the
        /// BS_ method of the same suffix.
        /// </summary>
        public bool DeleteRowsByFKPL_EmployerPension(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKPL_EmployerPension(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// The PL_ NetEmployerNI delete. Its signature matches the BS_ one, so the compiler cannot
        /// catch a mix-up between them.
        /// </summary>
        public bool DeleteRowsByFKPL_NetEmployerNI(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKPL_NetEmployerNI(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// The AEOAdminCharges delete exists only with the PL_ prefix, and its bool comes straight
        /// from the DAL.
        /// </summary>
        public bool DeleteRowsByFKPL_AEOAdminCharges(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKPL_AEOAdminCharges(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// The first PL_ Paid delete. Like the Paid lookups, these have no BS_ twins.
        /// </summary>
        public bool DeleteRowsByFKPL_SSPPaid(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKPL_SSPPaid(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Takes no SqlTransaction, so this delete runs independently of any transaction a caller
        /// opened for a SaveRow batch.
        /// </summary>
        public bool DeleteRowsByFKPL_SMPPaid(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKPL_SMPPaid(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// vintFK is an int and is passed unchanged to DeleteByFKPL_SAPPaid.
        /// </summary>
        public bool DeleteRowsByFKPL_SAPPaid(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKPL_SAPPaid(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Exceptions from DeleteByFKPL_SPPPaid are rethrown through one of the two catch clauses
        /// depending on their type.
        /// </summary>
        public bool DeleteRowsByFKPL_SPPPaid(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKPL_SPPPaid(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// The last PL_ Paid delete before the PL_ Recovery and Compensation pairs.
        /// </summary>
        public bool DeleteRowsByFKPL_ASPPaid(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKPL_ASPPaid(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// The PL_ twin of DeleteRowsByFKBS_SSPRecovery, with no Compensation partner.
        /// </summary>
        public bool DeleteRowsByFKPL_SSPRecovery(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKPL_SSPRecovery(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Begins the PL_ SMP delete pair, mirroring the BS_ SMP deletes above.
        /// </summary>
        public bool DeleteRowsByFKPL_SMPRecovery(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKPL_SMPRecovery(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Completes the PL_ SMP delete pair. The DAL's bool is returned without interpretation.
        /// </summary>
        public bool DeleteRowsByFKPL_SMPCompensation(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKPL_SMPCompensation(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Begins the PL_ SAP delete pair. A fresh DAL object handles this call alone.
        /// </summary>
        public bool DeleteRowsByFKPL_SAPRecovery(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKPL_SAPRecovery(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Completes the PL_ SAP delete pair. There is no validation, so any int key goes straight
        /// to the DAL.
        /// </summary>
        public bool DeleteRowsByFKPL_SAPCompensation(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKPL_SAPCompensation(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Begins the PL_ SPP delete pair. A SqlException is rethrown from the first catch clause.
        /// </summary>
        public bool DeleteRowsByFKPL_SPPRecovery(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKPL_SPPRecovery(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Completes the PL_ SPP delete pair. Its lookup counterpart is
        /// GetRowsByFKPL_SPPCompensation.
        /// </summary>
        public bool DeleteRowsByFKPL_SPPCompensation(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKPL_SPPCompensation(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Begins the PL_ ASP delete pair, which together with DeleteRowsByFKPL_ASPPaid covers
        /// three PL_ ASP keys.
        /// </summary>
        public bool DeleteRowsByFKPL_ASPRecovery(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKPL_ASPRecovery(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Completes the PL_ ASP delete pair. The result comes from DeleteByFKPL_ASPCompensation
        /// alone.
        /// </summary>
        public bool DeleteRowsByFKPL_ASPCompensation(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKPL_ASPCompensation(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// PLSalarayExchange has no underscore and keeps its spelling as shown. It must match
        /// DeleteByFKPLSalarayExchange in the DAL exactly for the build to succeed.
        /// </summary>
        public bool DeleteRowsByFKPLSalarayExchange(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKPLSalarayExchange(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// The ShPP deletes follow PLSalarayExchange, in the same order as the ShPP lookups. This
        /// one reaches DeleteByFKBS_ShPPRecovery.
        /// </summary>
        public bool DeleteRowsByFKBS_ShPPRecovery(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKBS_ShPPRecovery(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Completes the BS_ ShPP delete pair. Recovery and compensation go to separate DAL
        /// methods.
        /// </summary>
        public bool DeleteRowsByFKBS_ShPPCompensation(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKBS_ShPPCompensation(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Begins the three PL_ ShPP deletes: Recovery, Compensation and Paid.
        /// </summary>
        public bool DeleteRowsByFKPL_ShPPRecovery(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKPL_ShPPRecovery(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// The second PL_ ShPP delete. Its bool is returned exactly as
        /// DeleteByFKPL_ShPPCompensation gives it.
        /// </summary>
        public bool DeleteRowsByFKPL_ShPPCompensation(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKPL_ShPPCompensation(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// The last method in the class. It forwards vintFK to DeleteByFKPL_ShPPPaid with the same
        /// rethrowing catch clauses as every other delete.
        /// </summary>
        public bool DeleteRowsByFKPL_ShPPPaid(int vintFK)
        {
            bool blnRtn = true;
            clsDALCompanyStandardGL objDALCompanyStandardGL = new clsDALCompanyStandardGL();
            try
            {
                blnRtn = objDALCompanyStandardGL.DeleteByFKPL_ShPPPaid(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }
        #endregion
    }
}
