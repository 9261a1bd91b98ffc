#region "Class Comments"
/**
 * Class:   clsDALPay 
 * Purpose: Performs DB access and manipulation for Pays.
 */
#endregion

#region "Class Imports"
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
#endregion

namespace DORVAVO
{ 
    public partial class clsDALPay
    {
        #region SelectPayForPayStatusOpenedByFKLUPayFrequency
        //===========================================
        // SEL-PSTATUSOPENEDPFrq: Select for PayStatusOpenedByFKLUPayFrequency
        //===========================================
        //
        /// <summary>
        /// Returns a table of Pay objects selected by Pay status and Foreign Key LUPayFrequency.
        /// </summary>
        /// <param name="vintFK">The Foreign Key of the LUPayFrequency.</param>
        /// <param name="rdtPay">The table of Pay objects to return.</param>
        /// <returns>Boolean that indicates if the select was successful.</returns>
        public bool SelectPayForPayStatusOpenedByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
       {
           // Returns true only when GetConnectionString reported success and rdtPay holds at least
           // one row after the load. False therefore means "nothing found" rather than "failed",
           // because failures are rethrown and no value is returned for them. rdtPay must not be
           // null. It is filled in place and never reassigned, so the ref changes nothing for the
           // caller.
           bool blnOK = true;
           string strSQL = "";
           string strConnString = "";

           try
           {
               // A fresh SqlConnection is built from clsConnection's string on every call, so no
               // connection is shared between calls or handed to the caller.
               clsConnection DALConn = new clsConnection();
               // This result stays in blnOK and becomes the return value whenever rows are found.
               // A false lookup therefore yields false even when the procedure returns rows. The
               // call still goes on with whatever string came back.
               blnOK = DALConn.GetConnectionString(ref strConnString);
               using (SqlConnection talmevikConn = new SqlConnection(strConnString))
               {
                   SqlCommand talmevikCommand = new SqlCommand();
                   // With StoredProcedure the CommandText is taken as a procedure name, not as SQL
                   // text, and parameters are bound by name rather than position.
                   talmevikCommand.CommandType = CommandType.StoredProcedure;
                   // This name must match the database procedure exactly. The procedure applies the
                   // pay status filter, and this string is the only thing that differs between the
                   // sibling methods.
                   strSQL = "spSelectPayForPayStatusOpenedByFKLUPayFrequency";
                   talmevikCommand.CommandText = strSQL;
                   // "@lngFK" must match the procedure's parameter name. The same name is used for
                   // every key kind in this class. vintFK is passed unchecked across the full Int32
                   // range, so zero or negative keys reach the procedure as they are.
                   talmevikCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                   talmevikCommand.Connection = talmevikConn;

                   talmevikConn.Open();
                   // Load merges into whatever rdtPay already holds rather than replacing it. Where
                   // the typed table has a primary key, incoming rows with a matching key update the
                   // existing rows under the default LoadOption.PreserveChanges.
                   rdtPay.Load(talmevikCommand.ExecuteReader());

                   // The count includes rows the caller placed in the table before the call. Pass an
                   // empty table if the result is to mean the procedure itself found rows.
                   if (rdtPay.Rows.Count == 0)
                       blnOK = false;
                   talmevikConn.Close();
               }

           }
           catch (SqlException Sqlex)
           {
               // SqlException covers server and connection errors, for example an unknown
               // procedure name or a failed Open. It reaches the caller, so callers must handle
               // exceptions as well as the false result.
               blnOK = false;

               throw Sqlex;
           }
           catch (Exception ex)
           {
               // Other failures include ConstraintException from Load when incoming rows break the
               // typed table's constraints. GetErrors lists the rows flagged with a RowError.
               DataRow[] drRowsWithErrors = rdtPay.GetErrors();

               blnOK = false;

               throw ex;
           }

           // Reached only when no exception was thrown.
           return blnOK;

       }//eof
        #endregion


		#region SelectPayForPayStatusOpenandPaidByFKLUPayFrequency
		//===========================================
		// SEL-PSTATUSOPENANDPAIDPFrq: Select for PayStatusOpenandPaidByFKLUPayFrequency
		//===========================================
		//
		/// <summary>
		/// Returns a table of Pay objects selected by Pay status and Foreign Key LUPayFrequency.
		/// </summary>
		/// <param name="vintFK">The Foreign Key of the LUPayFrequency.</param>
		/// <param name="rdtPay">The table of Pay objects to return.</param>
		/// <returns>Boolean that indicates if the select was successful.</returns>
		public bool SelectPayForPayStatusOpenandPaidByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
		{
			// Same contract as the Opened variant above: true needs a successful connection-string
			// lookup and at least one row, rows merge into rdtPay, and errors are rethrown.
			bool blnOK = true;
			string strSQL = "";
			string strConnString = "";

			try
			{
				clsConnection DALConn = new clsConnection();
				blnOK = DALConn.GetConnectionString(ref strConnString);
				using (SqlConnection talmevikConn = new SqlConnection(strConnString))
				{
					SqlCommand talmevikCommand = new SqlCommand();
					talmevikCommand.CommandType = CommandType.StoredProcedure;
					// The Open-and-Paid status filter lives in this procedure. The name must match the
					// database exactly.
					strSQL = "spSelectPayForPayStatusOpenandPaidByFKLUPayFrequency";
					talmevikCommand.CommandText = strSQL;
					talmevikCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

					talmevikCommand.Connection = talmevikConn;

					talmevikConn.Open();
					rdtPay.Load(talmevikCommand.ExecuteReader());

					// Rows already in rdtPay count here too, so an empty table is needed for this to
					// report what the procedure found.
					if (rdtPay.Rows.Count == 0)
						blnOK = false;
					talmevikConn.Close();
				}

			}
			catch (SqlException Sqlex)
			{
				blnOK = false;

				throw Sqlex;
			}
			catch (Exception ex)
			{
				DataRow[] drRowsWithErrors = rdtPay.GetErrors();

				blnOK = false;

				throw ex;
			}

			return blnOK;

		}//eof
		#endregion

        #region SelectPayForPayStatusClosedByFKLUPayFrequency
        //===========================================
        // SEL-PSTATUSCLOSEDPFrq: Select for PayStatusClosedByFKLUPayFrequency
        //===========================================
        //
        /// <summary>
        /// Returns a table of Pay objects selected by Pay status and Foreign Key LUPayFrequency.
        /// </summary>
        /// <param name="vintFK">The Foreign Key of the LUPayFrequency.</param>
        /// <param name="rdtPay">The table of Pay objects to return.</param>
        /// <returns>Boolean that indicates if the select was successful.</returns>
        public bool SelectPayForPayStatusClosedByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
       {
           // Same contract as the Opened variant: true needs the lookup to succeed and rows to be
           // present, and exceptions propagate.
           bool blnOK = true;
           string strSQL = "";
           string strConnString = "";

           try
           {
               clsConnection DALConn = new clsConnection();
               blnOK = DALConn.GetConnectionString(ref strConnString);
               using (SqlConnection talmevikConn = new SqlConnection(strConnString))
               {
                   SqlCommand talmevikCommand = new SqlCommand();
                   talmevikCommand.CommandType = CommandType.StoredProcedure;
                   // The procedure selects Closed pays for the given LUPayFrequency key.
                   strSQL = "spSelectPayForPayStatusClosedByFKLUPayFrequency";
                   talmevikCommand.CommandText = strSQL;
                   talmevikCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                   talmevikCommand.Connection = talmevikConn;

                   talmevikConn.Open();
                   rdtPay.Load(talmevikCommand.ExecuteReader());

                   if (rdtPay.Rows.Count == 0)
                       blnOK = false;
                   talmevikConn.Close();
               }
           }
           catch (SqlException Sqlex)
           {
               blnOK = false;

               throw Sqlex;
           }
           catch (Exception ex)
           {
               DataRow[] drRowsWithErrors = rdtPay.GetErrors();

               blnOK = false;

               throw ex;
           }

           return blnOK;
  
       }//eof
        #endregion

        #region SelectPayForPayStatusSupersededByFKLUPayFrequency
        //===========================================
        // SEL-PSTATUSSUPERSEDEDPFrq: Select for PayStatusSupersededByFKLUPayFrequency
        //===========================================
        //
        /// <summary>
        /// Returns a table of Pay objects selected by Pay status and Foreign Key LUPayFrequency.
        /// </summary>
        /// <param name="vintFK">The Foreign Key of the LUPayFrequency.</param>
        /// <param name="rdtPay">The table of Pay objects to return.</param>
        /// <returns>Boolean that indicates if the select was successful.</returns>
        public bool SelectPayForPayStatusSupersededByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Same contract as the Opened variant. Zero rows give false and raise no exception.
            bool blnOK = true;
            string strSQL = "";
            string strConnString = "";

            try
            {
                clsConnection DALConn = new clsConnection();
                blnOK = DALConn.GetConnectionString(ref strConnString);
                using (SqlConnection talmevikConn = new SqlConnection(strConnString))
                {
                    SqlCommand talmevikCommand = new SqlCommand();
                    talmevikCommand.CommandType = CommandType.StoredProcedure;
                    // The Superseded filter is applied by this procedure, not in this code.
                    strSQL = "spSelectPayForPayStatusSupersededByFKLUPayFrequency";
                    talmevikCommand.CommandText = strSQL;
                    talmevikCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    talmevikCommand.Connection = talmevikConn;

                    talmevikConn.Open();
                    rdtPay.Load(talmevikCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                        blnOK = false;
                    talmevikConn.Close();
                }
            }
            catch (SqlException Sqlex)
            {
                blnOK = false;

                throw Sqlex;
            }
            catch (Exception ex)
            {
                DataRow[] drRowsWithErrors = rdtPay.GetErrors();

                blnOK = false;

                throw ex;
            }

            return blnOK;

        }//eof
        #endregion

        #region SelectPayForPayStatusSavedAndEmpChangedByFKLUPayFrequency
        //===========================================
        // SEL-PSTATUSSAVEDEMPCHANGEDPFrq: Select for PayStatusSavedAndEmpChangedByFKLUPayFrequency
        //===========================================
        //
        /// <summary>
        /// Returns a table of Pay objects selected by Pay status and Foreign Key LUPayFrequency.
        /// </summary>
        /// <param name="vintFK">The Foreign Key of the LUPayFrequency.</param>
        /// <param name="rdtPay">The table of Pay objects to return.</param>
        /// <returns>Boolean that indicates if the select was successful.</returns>
        public bool SelectPayForPayStatusSavedAndEmpChangedByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Same contract as the Opened variant: rows are merged into rdtPay and the return
            // reports whether any row is present.
            bool blnOK = true;
            string strSQL = "";
            string strConnString = "";

            try
            {
                clsConnection DALConn = new clsConnection();
                blnOK = DALConn.GetConnectionString(ref strConnString);
                using (SqlConnection talmevikConn = new SqlConnection(strConnString))
                {
                    SqlCommand talmevikCommand = new SqlCommand();
                    talmevikCommand.CommandType = CommandType.StoredProcedure;
                    // The Saved-and-EmpChanged filter is applied by this procedure. The name must
                    // match the database.
                    strSQL = "spSelectPayForPayStatusSavedAndEmpChangedByFKLUPayFrequency";
                    talmevikCommand.CommandText = strSQL;
                    talmevikCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    talmevikCommand.Connection = talmevikConn;

                    talmevikConn.Open();
                    rdtPay.Load(talmevikCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                        blnOK = false;
                    talmevikConn.Close();
                }
            }
            catch (SqlException Sqlex)
            {
                blnOK = false;

                throw Sqlex;
            }
            catch (Exception ex)
            {
                DataRow[] drRowsWithErrors = rdtPay.GetErrors();

                blnOK = false;

                throw ex;
            }

            return blnOK;

        }//eof
        #endregion
		
		#region SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUPayFrequency
		//===========================================
		// SEL-PSTATUSSAVEDEMPPAYFREQCHANGEDPFrq: Select for PayStatusSavedAndEmpPayFreqChangedByFKLUPayFrequency
		//===========================================
		//
		/// <summary>
		/// Returns a table of Pay objects selected by Pay status and Foreign Key LUPayFrequency.
		/// </summary>
		/// <param name="vintFK">The Foreign Key of the LUPayFrequency.</param>
		/// <param name="rdtPay">The table of Pay objects to return.</param>
		/// <returns>Boolean that indicates if the select was successful.</returns>
		public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
		{
			// Same contract as the Opened variant: true only with a successful lookup and at least
			// one row.
			bool blnOK = true;
			string strSQL = "";
			string strConnString = "";

			try
			{
				clsConnection DALConn = new clsConnection();
				blnOK = DALConn.GetConnectionString(ref strConnString);
				using (SqlConnection talmevikConn = new SqlConnection(strConnString))
				{
					SqlCommand talmevikCommand = new SqlCommand();
					talmevikCommand.CommandType = CommandType.StoredProcedure;
					// The procedure name carries the Saved-and-EmpPayFreqChanged filter. This string
					// is the only difference from the neighbouring methods.
					strSQL = "spSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUPayFrequency";
					talmevikCommand.CommandText = strSQL;
					talmevikCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

					talmevikCommand.Connection = talmevikConn;

					talmevikConn.Open();
					rdtPay.Load(talmevikCommand.ExecuteReader());

					if (rdtPay.Rows.Count == 0)
						blnOK = false;
					talmevikConn.Close();
				}
			}
			catch (SqlException Sqlex)
			{
				blnOK = false;

				throw Sqlex;
			}
			catch (Exception ex)
			{
				DataRow[] drRowsWithErrors = rdtPay.GetErrors();

				blnOK = false;

				throw ex;
			}

			return blnOK;

		}//eof
		#endregion

        #region SelectPayForPayStatusSavedAndPayParamChangedByFKLUPayFrequency
        //===========================================
        // SEL-PSTATUSSAVEDPAYPARAMCHANGEDPFrq: Select for PayStatusSavedAndPayParamChangedByFKLUPayFrequency
        //===========================================
        //
        /// <summary>
        /// Returns a table of Pay objects selected by Pay status and Foreign Key LUPayFrequency.
        /// </summary>
        /// <param name="vintFK">The Foreign Key of the LUPayFrequency.</param>
        /// <param name="rdtPay">The table of Pay objects to return.</param>
        /// <returns>Boolean that indicates if the select was successful.</returns>
        public bool SelectPayForPayStatusSavedAndPayParamChangedByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Same contract as the Opened variant. SqlException and other exceptions are rethrown
            // to the caller.
            bool blnOK = true;
            string strSQL = "";
            string strConnString = "";

            try
            {
                clsConnection DALConn = new clsConnection();
                blnOK = DALConn.GetConnectionString(ref strConnString);
                using (SqlConnection talmevikConn = new SqlConnection(strConnString))
                {
                    SqlCommand talmevikCommand = new SqlCommand();
                    talmevikCommand.CommandType = CommandType.StoredProcedure;
                    // The Saved-and-PayParamChanged filter lives in this procedure.
                    strSQL = "spSelectPayForPayStatusSavedAndPayParamChangedByFKLUPayFrequency";
                    talmevikCommand.CommandText = strSQL;
                    talmevikCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    talmevikCommand.Connection = talmevikConn;

                    talmevikConn.Open();
                    rdtPay.Load(talmevikCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                        blnOK = false;
                    talmevikConn.Close();
                }
            }
            catch (SqlException Sqlex)
            {
                blnOK = false;

                throw Sqlex;
            }
            catch (Exception ex)
            {
                DataRow[] drRowsWithErrors = rdtPay.GetErrors();

                blnOK = false;

                throw ex;
            }

            return blnOK;

        }//eof
	    #endregion
		
		#region SelectPayForPayStatusOpenedandBackProcessedByFKLUPayFrequency
		//===========================================
		// SEL-PSTATUSOPENEDANDBACKPROCESSEDPFrq: Select for PayStatusOpenedandBackProcessedByFKLUPayFrequency
		//===========================================
		//
		/// <summary>
		/// Returns a table of Pay objects selected by Pay status and Foreign Key LUPayFrequency.
		/// </summary>
		/// <param name="vintFK">The Foreign Key of the LUPayFrequency.</param>
		/// <param name="rdtPay">The table of Pay objects to return.</param>
		/// <returns>Boolean that indicates if the select was successful.</returns>
		public bool SelectPayForPayStatusOpenedandBackProcessedByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
		{
			// Same contract as the Opened variant: false means no rows or a failed lookup, never a
			// caught error.
			bool blnOK = true;
			string strSQL = "";
			string strConnString = "";

			try
			{
				clsConnection DALConn = new clsConnection();
				blnOK = DALConn.GetConnectionString(ref strConnString);
				using (SqlConnection talmevikConn = new SqlConnection(strConnString))
				{
					SqlCommand talmevikCommand = new SqlCommand();
					talmevikCommand.CommandType = CommandType.StoredProcedure;
					// The Opened-and-BackProcessed filter lives in this procedure. The name must match
					// the database exactly.
					strSQL = "spSelectPayForPayStatusOpenedandBackProcessedByFKLUPayFrequency";
					talmevikCommand.CommandText = strSQL;
					talmevikCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

					talmevikCommand.Connection = talmevikConn;

					talmevikConn.Open();
					rdtPay.Load(talmevikCommand.ExecuteReader());

					if (rdtPay.Rows.Count == 0)
						blnOK = false;
					talmevikConn.Close();
				}
			}
			catch (SqlException Sqlex)
			{
				blnOK = false;

				throw Sqlex;
			}
			catch (Exception ex)
			{
				DataRow[] drRowsWithErrors = rdtPay.GetErrors();

				blnOK = false;

				throw ex;
			}

			return blnOK;

		}//eof
		#endregion

		#region SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPayFrequency
		//===========================================
		// SEL-PSTATUSPAYPERIODNEXTNOTADVANCEPERIODPFrq: Select for PayStatusPayPeriodNextNotAdvancePeriodByFKLUPayFrequency
		//===========================================
		//
		/// <summary>
		/// Returns a table of Pay objects selected by Pay status and Foreign Key LUPayFrequency.
		/// </summary>
		/// <param name="vintFK">The Foreign Key of the LUPayFrequency.</param>
		/// <param name="rdtPay">The table of Pay objects to return.</param>
		/// <returns>Boolean that indicates if the select was successful.</returns>
		public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
		{
			// Same contract as the Opened variant: rows merge into rdtPay and the count includes
			// any rows already there.
			bool blnOK = true;
			string strSQL = "";
			string strConnString = "";

			try
			{
				clsConnection DALConn = new clsConnection();
				blnOK = DALConn.GetConnectionString(ref strConnString);
				using (SqlConnection talmevikConn = new SqlConnection(strConnString))
				{
					SqlCommand talmevikCommand = new SqlCommand();
					talmevikCommand.CommandType = CommandType.StoredProcedure;
					// The procedure name carries the PayPeriodNextNotAdvancePeriod filter. The
					// frequency key is the only input.
					strSQL = "spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPayFrequency";
					talmevikCommand.CommandText = strSQL;
					talmevikCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

					talmevikCommand.Connection = talmevikConn;

					talmevikConn.Open();
					rdtPay.Load(talmevikCommand.ExecuteReader());

					if (rdtPay.Rows.Count == 0)
						blnOK = false;
					talmevikConn.Close();
				}
			}
			catch (SqlException Sqlex)
			{
				blnOK = false;

				throw Sqlex;
			}
			catch (Exception ex)
			{
				DataRow[] drRowsWithErrors = rdtPay.GetErrors();

				blnOK = false;

				throw ex;
			}

			return blnOK;

		}//eof
		#endregion
        #region SelectPayForPayStatusNoneByFKLUNICode
        //===========================================
        // SEL-PSTATUSTYPENONENICD: Select for PayStatusNoneByFKLUNICode
        //===========================================
        //
        /// <summary>
        /// Returns a table of Pay objects selected by Pay status and Foreign Key LUNICode.
        /// </summary>
        /// <param name="vintFK">The Foreign Key of the LUNICode.</param>
        /// <param name="rdtPay">The table of Pay objects to return.</param>
        /// <returns>Boolean that indicates if the select was successful.</returns>
        public bool SelectPayForPayStatusNoneByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // From here the key is a LUNICode foreign key, but the contract is unchanged: true
            // needs a successful lookup and at least one row, and errors are rethrown.
            bool blnOK = true;
            string strSQL = "";
            string strConnString = "";

            try
            {
                clsConnection DALConn = new clsConnection();
                blnOK = DALConn.GetConnectionString(ref strConnString);
                using (SqlConnection talmevikConn = new SqlConnection(strConnString))
                {
                    SqlCommand talmevikCommand = new SqlCommand();
                    talmevikCommand.CommandType = CommandType.StoredProcedure;
                    // The procedure selects pays with no status for the given LUNICode key.
                    strSQL = "spSelectPayForPayStatusNoneByFKLUNICode";
                    talmevikCommand.CommandText = strSQL;
                    // The parameter name is the same as in the LUPayFrequency methods. Only the
                    // procedure decides that the value is read as a LUNICode key.
                    talmevikCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    talmevikCommand.Connection = talmevikConn;

                    talmevikConn.Open();
                    rdtPay.Load(talmevikCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                        blnOK = false;
                    talmevikConn.Close();
                }

            }
            catch (SqlException Sqlex)
            {
                blnOK = false;

                throw Sqlex;
            }
            catch (Exception ex)
            {
                DataRow[] drRowsWithErrors = rdtPay.GetErrors();

                blnOK = false;

                throw ex;
            }

            return blnOK;

        }//eof
        #endregion
        #region SelectPayForPayStatusOpenedByFKLUNICode
        //===========================================
        // SEL-PSTATUSOPENEDNICD: Select for PayStatusOpenedByFKLUNICode
        //===========================================
        //
        /// <summary>
        /// Returns a table of Pay objects selected by Pay status and Foreign Key LUNICode.
        /// </summary>
        /// <param name="vintFK">The Foreign Key of the LUNICode.</param>
        /// <param name="rdtPay">The table of Pay objects to return.</param>
        /// <returns>Boolean that indicates if the select was successful.</returns>
        public bool SelectPayForPayStatusOpenedByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
       {
           // Same contract as the LUNICode None variant.
           bool blnOK = true;
           string strSQL = "";
           string strConnString = "";

           try
           {
               clsConnection DALConn = new clsConnection();
               blnOK = DALConn.GetConnectionString(ref strConnString);
               using (SqlConnection talmevikConn = new SqlConnection(strConnString))
               {
                   SqlCommand talmevikCommand = new SqlCommand();
                   talmevikCommand.CommandType = CommandType.StoredProcedure;
                   // The Opened filter lives in this procedure. The name must match the database
                   // exactly.
                   strSQL = "spSelectPayForPayStatusOpenedByFKLUNICode";
                   talmevikCommand.CommandText = strSQL;
                   talmevikCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                   talmevikCommand.Connection = talmevikConn;

                   talmevikConn.Open();
                   rdtPay.Load(talmevikCommand.ExecuteReader());

                   if (rdtPay.Rows.Count == 0)
                       blnOK = false;
                   talmevikConn.Close();
               }

           }
           catch (SqlException Sqlex)
           {
               blnOK = false;

               throw Sqlex;
           }
           catch (Exception ex)
           {
               DataRow[] drRowsWithErrors = rdtPay.GetErrors();

               blnOK = false;

               throw ex;
           }

           return blnOK;

       }//eof
        #endregion


		#region SelectPayForPayStatusOpenandPaidByFKLUNICode
		//===========================================
		// SEL-PSTATUSOPENANDPAIDNICD: Select for PayStatusOpenandPaidByFKLUNICode
		//===========================================
		//
		/// <summary>
		/// Returns a table of Pay objects selected by Pay status and Foreign Key LUNICode.
		/// </summary>
		/// <param name="vintFK">The Foreign Key of the LUNICode.</param>
		/// <param name="rdtPay">The table of Pay objects to return.</param>
		/// <returns>Boolean that indicates if the select was successful.</returns>
		public bool SelectPayForPayStatusOpenandPaidByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
		{
			// Same contract as the LUNICode None variant. Zero rows give false without an
			// exception.
			bool blnOK = true;
			string strSQL = "";
			string strConnString = "";

			try
			{
				clsConnection DALConn = new clsConnection();
				blnOK = DALConn.GetConnectionString(ref strConnString);
				using (SqlConnection talmevikConn = new SqlConnection(strConnString))
				{
					SqlCommand talmevikCommand = new SqlCommand();
					talmevikCommand.CommandType = CommandType.StoredProcedure;
					// The Open-and-Paid filter is applied by this procedure for a LUNICode key.
					strSQL = "spSelectPayForPayStatusOpenandPaidByFKLUNICode";
					talmevikCommand.CommandText = strSQL;
					talmevikCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

					talmevikCommand.Connection = talmevikConn;

					talmevikConn.Open();
					rdtPay.Load(talmevikCommand.ExecuteReader());

					if (rdtPay.Rows.Count == 0)
						blnOK = false;
					talmevikConn.Close();
				}

			}
			catch (SqlException Sqlex)
			{
				blnOK = false;

				throw Sqlex;
			}
			catch (Exception ex)
			{
				DataRow[] drRowsWithErrors = rdtPay.GetErrors();

				blnOK = false;

				throw ex;
			}

			return blnOK;

		}//eof
		#endregion

        #region SelectPayForPayStatusClosedByFKLUNICode
        //===========================================
        // SEL-PSTATUSCLOSEDNICD: Select for PayStatusClosedByFKLUNICode
        //===========================================
        //
        /// <summary>
        /// Returns a table of Pay objects selected by Pay status and Foreign Key LUNICode.
        /// </summary>
        /// <param name="vintFK">The Foreign Key of the LUNICode.</param>
        /// <param name="rdtPay">The table of Pay objects to return.</param>
        /// <returns>Boolean that indicates if the select was successful.</returns>
        public bool SelectPayForPayStatusClosedByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
       {
           // Same contract as the LUNICode None variant: exceptions reach the caller.
           bool blnOK = true;
           string strSQL = "";
           string strConnString = "";

           try
           {
               clsConnection DALConn = new clsConnection();
               blnOK = DALConn.GetConnectionString(ref strConnString);
               using (SqlConnection talmevikConn = new SqlConnection(strConnString))
               {
                   SqlCommand talmevikCommand = new SqlCommand();
                   talmevikCommand.CommandType = CommandType.StoredProcedure;
                   // The procedure selects Closed pays for the LUNICode key.
                   strSQL = "spSelectPayForPayStatusClosedByFKLUNICode";
                   talmevikCommand.CommandText = strSQL;
                   talmevikCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                   talmevikCommand.Connection = talmevikConn;

                   talmevikConn.Open();
                   rdtPay.Load(talmevikCommand.ExecuteReader());

                   if (rdtPay.Rows.Count == 0)
                       blnOK = false;
                   talmevikConn.Close();
               }
           }
           catch (SqlException Sqlex)
           {
               blnOK = false;

               throw Sqlex;
           }
           catch (Exception ex)
           {
               DataRow[] drRowsWithErrors = rdtPay.GetErrors();

               blnOK = false;

               throw ex;
           }

           return blnOK;
  
       }//eof
        #endregion

        #region SelectPayForPayStatusSupersededByFKLUNICode
        //===========================================
        // SEL-PSTATUSSUPERSEDEDNICD: Select for PayStatusSupersededByFKLUNICode
        //===========================================
        //
        /// <summary>
        /// Returns a table of Pay objects selected by Pay status and Foreign Key LUNICode.
        /// </summary>
        /// <param name="vintFK">The Foreign Key of the LUNICode.</param>
        /// <param name="rdtPay">The table of Pay objects to return.</param>
        /// <returns>Boolean that indicates if the select was successful.</returns>
        public bool SelectPayForPayStatusSupersededByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Same contract as the LUNICode None variant: rows merge into rdtPay.
            bool blnOK = true;
            string strSQL = "";
            string strConnString = "";

            try
            {
                clsConnection DALConn = new clsConnection();
                blnOK = DALConn.GetConnectionString(ref strConnString);
                using (SqlConnection talmevikConn = new SqlConnection(strConnString))
                {
                    SqlCommand talmevikCommand = new SqlCommand();
                    talmevikCommand.CommandType = CommandType.StoredProcedure;
                    // The Superseded filter lives in this procedure.
                    strSQL = "spSelectPayForPayStatusSupersededByFKLUNICode";
                    talmevikCommand.CommandText = strSQL;
                    talmevikCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    talmevikCommand.Connection = talmevikConn;

                    talmevikConn.Open();
                    rdtPay.Load(talmevikCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                        blnOK = false;
                    talmevikConn.Close();
                }
            }
            catch (SqlException Sqlex)
            {
                blnOK = false;

                throw Sqlex;
            }
            catch (Exception ex)
            {
                DataRow[] drRowsWithErrors = rdtPay.GetErrors();

                blnOK = false;

                throw ex;
            }

            return blnOK;

        }//eof
        #endregion

        #region SelectPayForPayStatusSavedAndEmpChangedByFKLUNICode
        //===========================================
        // SEL-PSTATUSSAVEDEMPCHANGEDNICD: Select for PayStatusSavedAndEmpChangedByFKLUNICode
        //===========================================
        //
        /// <summary>
        /// Returns a table of Pay objects selected by Pay status and Foreign Key LUNICode.
        /// </summary>
        /// <param name="vintFK">The Foreign Key of the LUNICode.</param>
        /// <param name="rdtPay">The table of Pay objects to return.</param>
        /// <returns>Boolean that indicates if the select was successful.</returns>
        public bool SelectPayForPayStatusSavedAndEmpChangedByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Same contract as the LUNICode None variant.
            bool blnOK = true;
            string strSQL = "";
            string strConnString = "";

            try
            {
                clsConnection DALConn = new clsConnection();
                blnOK = DALConn.GetConnectionString(ref strConnString);
                using (SqlConnection talmevikConn = new SqlConnection(strConnString))
                {
                    SqlCommand talmevikCommand = new SqlCommand();
                    talmevikCommand.CommandType = CommandType.StoredProcedure;
                    // The Saved-and-EmpChanged filter is applied by this procedure. The name must
                    // match the database.
                    strSQL = "spSelectPayForPayStatusSavedAndEmpChangedByFKLUNICode";
                    talmevikCommand.CommandText = strSQL;
                    talmevikCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    talmevikCommand.Connection = talmevikConn;

                    talmevikConn.Open();
                    rdtPay.Load(talmevikCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                        blnOK = false;
                    talmevikConn.Close();
                }
            }
            catch (SqlException Sqlex)
            {
                blnOK = false;

                throw Sqlex;
            }
            catch (Exception ex)
            {
                DataRow[] drRowsWithErrors = rdtPay.GetErrors();

                blnOK = false;

                throw ex;
            }

            return blnOK;

        }//eof
        #endregion
		
		#region SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUNICode
		//===========================================
		// SEL-PSTATUSSAVEDEMPPAYFREQCHANGEDNICD: Select for PayStatusSavedAndEmpPayFreqChangedByFKLUNICode
		//===========================================
		//
		/// <summary>
		/// Returns a table of Pay objects selected by Pay status and Foreign Key LUNICode.
		/// </summary>
		/// <param name="vintFK">The Foreign Key of the LUNICode.</param>
		/// <param name="rdtPay">The table of Pay objects to return.</param>
		/// <returns>Boolean that indicates if the select was successful.</returns>
		public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
		{
			// Same contract as the LUNICode None variant: true only with a successful lookup and
			// at least one row.
			bool blnOK = true;
			string strSQL = "";
			string strConnString = "";

			try
			{
				clsConnection DALConn = new clsConnection();
				blnOK = DALConn.GetConnectionString(ref strConnString);
				using (SqlConnection talmevikConn = new SqlConnection(strConnString))
				{
					SqlCommand talmevikCommand = new SqlCommand();
					talmevikCommand.CommandType = CommandType.StoredProcedure;
					// The Saved-and-EmpPayFreqChanged filter lives in this procedure.
					strSQL = "spSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUNICode";
					talmevikCommand.CommandText = strSQL;
					talmevikCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

					talmevikCommand.Connection = talmevikConn;

					talmevikConn.Open();
					rdtPay.Load(talmevikCommand.ExecuteReader());

					if (rdtPay.Rows.Count == 0)
						blnOK = false;
					talmevikConn.Close();
				}
			}
			catch (SqlException Sqlex)
			{
				blnOK = false;

				throw Sqlex;
			}
			catch (Exception ex)
			{
				DataRow[] drRowsWithErrors = rdtPay.GetErrors();

				blnOK = false;

				throw ex;
			}

			return blnOK;

		}//eof
		#endregion

        #region SelectPayForPayStatusSavedAndPayParamChangedByFKLUNICode
        //===========================================
        // SEL-PSTATUSSAVEDPAYPARAMCHANGEDNICD: Select for PayStatusSavedAndPayParamChangedByFKLUNICode
        //===========================================
        //
        /// <summary>
        /// Returns a table of Pay objects selected by Pay status and Foreign Key LUNICode.
        /// </summary>
        /// <param name="vintFK">The Foreign Key of the LUNICode.</param>
        /// <param name="rdtPay">The table of Pay objects to return.</param>
        /// <returns>Boolean that indicates if the select was successful.</returns>
        public bool SelectPayForPayStatusSavedAndPayParamChangedByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Same contract as the LUNICode None variant. Rows the caller already holds count
            // toward the result.
            bool blnOK = true;
            string strSQL = "";
            string strConnString = "";

            try
            {
                clsConnection DALConn = new clsConnection();
                blnOK = DALConn.GetConnectionString(ref strConnString);
                using (SqlConnection talmevikConn = new SqlConnection(strConnString))
                {
                    SqlCommand talmevikCommand = new SqlCommand();
                    talmevikCommand.CommandType = CommandType.StoredProcedure;
                    // The Saved-and-PayParamChanged filter is applied by this procedure for a LUNICode
                    // key.
                    strSQL = "spSelectPayForPayStatusSavedAndPayParamChangedByFKLUNICode";
                    talmevikCommand.CommandText = strSQL;
                    talmevikCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    talmevikCommand.Connection = talmevikConn;

                    talmevikConn.Open();
                    rdtPay.Load(talmevikCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                        blnOK = false;
                    talmevikConn.Close();
                }
            }
            catch (SqlException Sqlex)
            {
                blnOK = false;

                throw Sqlex;
            }
            catch (Exception ex)
            {
                DataRow[] drRowsWithErrors = rdtPay.GetErrors();

                blnOK = false;

                throw ex;
            }

            return blnOK;

        }//eof
	    #endregion
		
		#region SelectPayForPayStatusOpenedandBackProcessedByFKLUNICode
		//===========================================
		// SEL-PSTATUSOPENEDANDBACKPROCESSEDNICD: Select for PayStatusOpenedandBackProcessedByFKLUNICode
		//===========================================
		//
		/// <summary>
		/// Returns a table of Pay objects selected by Pay status and Foreign Key LUNICode.
		/// </summary>
		/// <param name="vintFK">The Foreign Key of the LUNICode.</param>
		/// <param name="rdtPay">The table of Pay objects to return.</param>
		/// <returns>Boolean that indicates if the select was successful.</returns>
		public bool SelectPayForPayStatusOpenedandBackProcessedByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
		{
			// Same contract as the LUNICode None variant.
			bool blnOK = true;
			string strSQL = "";
			string strConnString = "";

			try
			{
				clsConnection DALConn = new clsConnection();
				blnOK = DALConn.GetConnectionString(ref strConnString);
				using (SqlConnection talmevikConn = new SqlConnection(strConnString))
				{
					SqlCommand talmevikCommand = new SqlCommand();
					talmevikCommand.CommandType = CommandType.StoredProcedure;
					// The Opened-and-BackProcessed filter lives in this procedure.
					strSQL = "spSelectPayForPayStatusOpenedandBackProcessedByFKLUNICode";
					talmevikCommand.CommandText = strSQL;
					talmevikCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

					talmevikCommand.Connection = talmevikConn;

					talmevikConn.Open();
					rdtPay.Load(talmevikCommand.ExecuteReader());

					if (rdtPay.Rows.Count == 0)
						blnOK = false;
					talmevikConn.Close();
				}
			}
			catch (SqlException Sqlex)
			{
				blnOK = false;

				throw Sqlex;
			}
			catch (Exception ex)
			{
				DataRow[] drRowsWithErrors = rdtPay.GetErrors();

				blnOK = false;

				throw ex;
			}

			return blnOK;

		}//eof
		#endregion

		#region SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUNICode
		//===========================================
		// SEL-PSTATUSPAYPERIODNEXTNOTADVANCEPERIODNICD: Select for PayStatusPayPeriodNextNotAdvancePeriodByFKLUNICode
		//===========================================
		//
		/// <summary>
		/// Returns a table of Pay objects selected by Pay status and Foreign Key LUNICode.
		/// </summary>
		/// <param name="vintFK">The Foreign Key of the LUNICode.</param>
		/// <param name="rdtPay">The table of Pay objects to return.</param>
		/// <returns>Boolean that indicates if the select was successful.</returns>
		public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
		{
			// Same contract as the LUNICode None variant: errors are rethrown, and false means no
			// rows or a failed lookup.
			bool blnOK = true;
			string strSQL = "";
			string strConnString = "";

			try
			{
				clsConnection DALConn = new clsConnection();
				blnOK = DALConn.GetConnectionString(ref strConnString);
				using (SqlConnection talmevikConn = new SqlConnection(strConnString))
				{
					SqlCommand talmevikCommand = new SqlCommand();
					talmevikCommand.CommandType = CommandType.StoredProcedure;
					// The procedure name carries the PayPeriodNextNotAdvancePeriod filter for a
					// LUNICode key.
					strSQL = "spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUNICode";
					talmevikCommand.CommandText = strSQL;
					talmevikCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

					talmevikCommand.Connection = talmevikConn;

					talmevikConn.Open();
					rdtPay.Load(talmevikCommand.ExecuteReader());

					if (rdtPay.Rows.Count == 0)
						blnOK = false;
					talmevikConn.Close();
				}
			}
			catch (SqlException Sqlex)
			{
				blnOK = false;

				throw Sqlex;
			}
			catch (Exception ex)
			{
				DataRow[] drRowsWithErrors = rdtPay.GetErrors();

				blnOK = false;

				throw ex;
			}

			return blnOK;

		}//eof
		#endregion
        #region SelectPayForPayStatusNoneByFKLUPaymentMethod
        //===========================================
        // SEL-PSTATUSTYPENONEPAYMENTMETHOD: Select for PayStatusNoneByFKLUPaymentMethod
        //===========================================
        //
        /// <summary>
        /// Returns a table of Pay objects selected by Pay status and Foreign Key LUPaymentMethod.
        /// </summary>
        /// <param name="vintFK">The Foreign Key of the LUPaymentMethod.</param>
        /// <param name="rdtPay">The table of Pay objects to return.</param>
        /// <returns>Boolean that indicates if the select was successful.</returns>
        public bool SelectPayForPayStatusNoneByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // From here the key is a LUPaymentMethod foreign key. The contract is unchanged: true
            // needs a successful lookup and at least one row, and errors are rethrown.
            bool blnOK = true;
            string strSQL = "";
            string strConnString = "";

            try
            {
                clsConnection DALConn = new clsConnection();
                blnOK = DALConn.GetConnectionString(ref strConnString);
                using (SqlConnection talmevikConn = new SqlConnection(strConnString))
                {
                    SqlCommand talmevikCommand = new SqlCommand();
                    talmevikCommand.CommandType = CommandType.StoredProcedure;
                    // The procedure selects pays with no status for the given LUPaymentMethod key.
                    strSQL = "spSelectPayForPayStatusNoneByFKLUPaymentMethod";
                    talmevikCommand.CommandText = strSQL;
                    // The same "@lngFK" name is used again. The procedure alone gives the value its
                    // meaning as a payment method key.
                    talmevikCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    talmevikCommand.Connection = talmevikConn;

                    talmevikConn.Open();
                    rdtPay.Load(talmevikCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                        blnOK = false;
                    talmevikConn.Close();
                }

            }
            catch (SqlException Sqlex)
            {
                blnOK = false;

                throw Sqlex;
            }
            catch (Exception ex)
            {
                DataRow[] drRowsWithErrors = rdtPay.GetErrors();

                blnOK = false;

                throw ex;
            }

            return blnOK;

        }//eof
        #endregion

        #region SelectPayForPayStatusOpenedByFKLUPaymentMethod
        //===========================================
        // SEL-PSTATUSOPENED: Select for PayStatusOpenedByFKLUPaymentMethod
        //===========================================
        //
        /// <summary>
        /// Returns a table of Pay objects selected by Pay status and Foreign Key LUPaymentMethod.
        /// </summary>
        /// <param name="vintFK">The Foreign Key of the LUPaymentMethod.</param>
        /// <param name="rdtPay">The table of Pay objects to return.</param>
        /// <returns>Boolean that indicates if the select was successful.</returns>
        public bool SelectPayForPayStatusOpenedByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
       {
           // Same contract as the LUPaymentMethod None variant.
           bool blnOK = true;
           string strSQL = "";
           string strConnString = "";

           try
           {
               clsConnection DALConn = new clsConnection();
               blnOK = DALConn.GetConnectionString(ref strConnString);
               using (SqlConnection talmevikConn = new SqlConnection(strConnString))
               {
                   SqlCommand talmevikCommand = new SqlCommand();
                   talmevikCommand.CommandType = CommandType.StoredProcedure;
                   // The Opened filter lives in this procedure. The name must match the database
                   // exactly.
                   strSQL = "spSelectPayForPayStatusOpenedByFKLUPaymentMethod";
                   talmevikCommand.CommandText = strSQL;
                   talmevikCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                   talmevikCommand.Connection = talmevikConn;

                   talmevikConn.Open();
                   rdtPay.Load(talmevikCommand.ExecuteReader());

                   if (rdtPay.Rows.Count == 0)
                       blnOK = false;
                   talmevikConn.Close();
               }

           }
           catch (SqlException Sqlex)
           {
               blnOK = false;

               throw Sqlex;
           }
           catch (Exception ex)
           {
               DataRow[] drRowsWithErrors = rdtPay.GetErrors();

               blnOK = false;

               throw ex;
           }

           return blnOK;

       }//eof
        #endregion


		#region SelectPayForPayStatusOpenandPaidByFKLUPaymentMethod
		//===========================================
		// SEL-PSTATUSOPENANDPAIDPAYMENTMETHOD: Select for PayStatusOpenandPaidByFKLUPaymentMethod
		//===========================================
		//
		/// <summary>
		/// Returns a table of Pay objects selected by Pay status and Foreign Key LUPaymentMethod.
		/// </summary>
		/// <param name="vintFK">The Foreign Key of the LUPaymentMethod.</param>
		/// <param name="rdtPay">The table of Pay objects to return.</param>
		/// <returns>Boolean that indicates if the select was successful.</returns>
		public bool SelectPayForPayStatusOpenandPaidByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
		{
			// Same contract as the LUPaymentMethod None variant: rows merge into rdtPay.
			bool blnOK = true;
			string strSQL = "";
			string strConnString = "";

			try
			{
				clsConnection DALConn = new clsConnection();
				blnOK = DALConn.GetConnectionString(ref strConnString);
				using (SqlConnection talmevikConn = new SqlConnection(strConnString))
				{
					SqlCommand talmevikCommand = new SqlCommand();
					talmevikCommand.CommandType = CommandType.StoredProcedure;
					// The Open-and-Paid filter is applied by this procedure for a payment method key.
					strSQL = "spSelectPayForPayStatusOpenandPaidByFKLUPaymentMethod";
					talmevikCommand.CommandText = strSQL;
					talmevikCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

					talmevikCommand.Connection = talmevikConn;

					talmevikConn.Open();
					rdtPay.Load(talmevikCommand.ExecuteReader());

					if (rdtPay.Rows.Count == 0)
						blnOK = false;
					talmevikConn.Close();
				}

			}
			catch (SqlException Sqlex)
			{
				blnOK = false;

				throw Sqlex;
			}
			catch (Exception ex)
			{
				DataRow[] drRowsWithErrors = rdtPay.GetErrors();

				blnOK = false;

				throw ex;
			}

			return blnOK;

		}//eof
		#endregion

        #region SelectPayForPayStatusClosedByFKLUPaymentMethod
        //===========================================
        // SEL-PSTATUSCLOSED: Select for PayStatusClosedByFKLUPaymentMethod
        //===========================================
        //
        /// <summary>
        /// Returns a table of Pay objects selected by Pay status and Foreign Key LUPaymentMethod.
        /// </summary>
        /// <param name="vintFK">The Foreign Key of the LUPaymentMethod.</param>
        /// <param name="rdtPay">The table of Pay objects to return.</param>
        /// <returns>Boolean that indicates if the select was successful.</returns>
        public bool SelectPayForPayStatusClosedByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
       {
           // Same contract as the LUPaymentMethod None variant. Zero rows give false without an
           // exception.
           bool blnOK = true;
           string strSQL = "";
           string strConnString = "";

           try
           {
               clsConnection DALConn = new clsConnection();
               blnOK = DALConn.GetConnectionString(ref strConnString);
               using (SqlConnection talmevikConn = new SqlConnection(strConnString))
               {
                   SqlCommand talmevikCommand = new SqlCommand();
                   talmevikCommand.CommandType = CommandType.StoredProcedure;
                   // The procedure selects Closed pays for the payment method key.
                   strSQL = "spSelectPayForPayStatusClosedByFKLUPaymentMethod";
                   talmevikCommand.CommandText = strSQL;
                   talmevikCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                   talmevikCommand.Connection = talmevikConn;

                   talmevikConn.Open();
                   rdtPay.Load(talmevikCommand.ExecuteReader());

                   if (rdtPay.Rows.Count == 0)
                       blnOK = false;
                   talmevikConn.Close();
               }
           }
           catch (SqlException Sqlex)
           {
               blnOK = false;

               throw Sqlex;
           }
           catch (Exception ex)
           {
               DataRow[] drRowsWithErrors = rdtPay.GetErrors();

               blnOK = false;

               throw ex;
           }

           return blnOK;

       }//eof
        #endregion

        #region SelectPayForPayStatusSupersededByFKLUPaymentMethod
        //===========================================
        // SEL-PSTATUSSUPERSEDED: Select for PayStatusSupersededByFKLUPaymentMethod
        //===========================================
        //
        /// <summary>
        /// Returns a table of Pay objects selected by Pay status and Foreign Key LUPaymentMethod.
        /// </summary>
        /// <param name="vintFK">The Foreign Key of the LUPaymentMethod.</param>
        /// <param name="rdtPay">The table of Pay objects to return.</param>
        /// <returns>Boolean that indicates if the select was successful.</returns>
        public bool SelectPayForPayStatusSupersededByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Same contract as the LUPaymentMethod None variant: exceptions reach the caller.
            bool blnOK = true;
            string strSQL = "";
            string strConnString = "";

            try
            {
                clsConnection DALConn = new clsConnection();
                blnOK = DALConn.GetConnectionString(ref strConnString);
                using (SqlConnection talmevikConn = new SqlConnection(strConnString))
                {
                    SqlCommand talmevikCommand = new SqlCommand();
                    talmevikCommand.CommandType = CommandType.StoredProcedure;
                    // The Superseded filter lives in this procedure. The name must match the database
                    // exactly.
                    strSQL = "spSelectPayForPayStatusSupersededByFKLUPaymentMethod";
                    talmevikCommand.CommandText = strSQL;
                    talmevikCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    talmevikCommand.Connection = talmevikConn;

                    talmevikConn.Open();
                    rdtPay.Load(talmevikCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                        blnOK = false;
                    talmevikConn.Close();
                }
            }
            catch (SqlException Sqlex)
            {
                blnOK = false;

                throw Sqlex;
            }
            catch (Exception ex)
            {
                DataRow[] drRowsWithErrors = rdtPay.GetErrors();

                blnOK = false;

                throw ex;
            }

            return blnOK;

        }//eof
        #endregion
    }
}
