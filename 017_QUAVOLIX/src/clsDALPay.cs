using System;
using System.Data.SqlClient;
using System.Data;

using QUAVOLIX.Datasets.Standard;

namespace QUAVOLIX
{
    public partial class clsDALPay
    {
        // STANDARD QUERIES USING DATASETS

        #region SelectPayForPayStatusSavedAndPayParamChangedByFKEmployee
        public bool SelectPayForPayStatusSavedAndPayParamChangedByFKEmployee(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // This flag takes the result of GetConnectionString, and nothing later sets it back to
            // true. A false from that lookup therefore stays false even when rows are loaded. The
            // method returns true only when the lookup succeeded and the table ends up holding at
            // least one row. A zero or negative vintFK is passed through unchecked; whether it
            // matches anything is up to the procedure, and no match gives false.
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnection = "";
            try
            {
                // Create the connection string required.
                clsConnection aclsConnection = new clsConnection();
                // The connection string is fetched on every call, and each call opens its own
                // SqlConnection with it. SqlClient pools connections that use identical strings
                // unless the string turns pooling off, so repeated calls do not each need a new
                // login.
                blnSuccess = aclsConnection.GetConnectionString(ref strConnection);

                // Declare the connection.
                using (SqlConnection aconDALConnection = new SqlConnection(strConnection))
                {
                    // Declare the command.
                    SqlCommand acomDALCommand = new SqlCommand();

                    // Get the procedure's full name.
                    strProcedure = "spSelectPayForPayStatusSavedAndPayParamChangedByEmployee";

                    // Set the command's properties.
                    acomDALCommand.CommandType = CommandType.StoredProcedure;
                    // With CommandType.StoredProcedure this text is sent as a procedure name, not
                    // parsed as SQL, so it must match the deployed procedure exactly. The parameter
                    // added next must match the procedure's declared "@lngFK". vintFK is sent as a
                    // 32-bit int, so a key outside the int range cannot be passed. Every method in
                    // this class uses the same parameter name and type.
                    acomDALCommand.CommandText = strProcedure;

                    // Set the command's parameter.
                    acomDALCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    // Set the connection for the command.
                    acomDALCommand.Connection = aconDALConnection;

                    // Open the connection.
                    aconDALConnection.Open();

                    // Execute the procedure.
                    rdtPay.Load(acomDALCommand.ExecuteReader());
                    // Rows.Count covers every row in rdtPay, not only the ones this call loaded,
                    // because Load adds to what the table already holds. Pass an empty or cleared
                    // table if the result should mean that the procedure returned rows. If tblPay has
                    // a primary key, a returned row whose key is already present is merged into that
                    // row instead of being added, so the count can stay the same after a successful
                    // fetch.
                    if (rdtPay.Rows.Count == 0)
                    {
                        // No data found.
                        blnSuccess = false;
                    }

                    // Close the connection.
                    aconDALConnection.Close();
                }
            }

            // Trap any errors.
            catch (SqlException SQLException)
            {
                blnSuccess = false;
                throw SQLException;
            }
            catch (Exception Exception)
            {
                blnSuccess = false;
                throw Exception;
            }

            // This line is reached only when no exception was thrown. Both catch blocks rethrow,
            // so SQL errors and other failures reach the caller as exceptions and never as a false
            // result. False here means either the connection string lookup failed or rdtPay holds
            // no rows.
            return blnSuccess;
        }
        #endregion SelectPayForPayStatusSavedAndPayParamChangedByFKEmployee

        #region SelectPayForPayStatusOpenedandBackProcessedByFKEmployee
        /// <summary>
        /// Loads pay rows for one employee from
        /// spSelectPayForPayStatusOpenedandBackProcessedByEmployee, with vintFK as the employee
        /// key. It follows the same flow and return rule as the employee fetch above.
        /// </summary>
        public bool SelectPayForPayStatusOpenedandBackProcessedByFKEmployee(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnection = "";
            try
            {
                // Create the connection string required.
                clsConnection aclsConnection = new clsConnection();
                blnSuccess = aclsConnection.GetConnectionString(ref strConnection);

                // Declare the connection.
                using (SqlConnection aconDALConnection = new SqlConnection(strConnection))
                {
                    // Declare the command.
                    SqlCommand acomDALCommand = new SqlCommand();

                    // Get the procedure's full name.
                    strProcedure = "spSelectPayForPayStatusOpenedandBackProcessedByEmployee";

                    // Set the command's properties.
                    acomDALCommand.CommandType = CommandType.StoredProcedure;
                    acomDALCommand.CommandText = strProcedure;

                    // Set the command's parameter.
                    acomDALCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    // Set the connection for the command.
                    acomDALCommand.Connection = aconDALConnection;

                    // Open the connection.
                    aconDALConnection.Open();

                    // Execute the procedure.
                    rdtPay.Load(acomDALCommand.ExecuteReader());
                    // The count includes rows that were already in rdtPay before this call, as in the
                    // first fetch.
                    if (rdtPay.Rows.Count == 0)
                    {
                        // No data found.
                        blnSuccess = false;
                    }

                    // Close the connection.
                    aconDALConnection.Close();
                }
            }

            // Trap any errors.
            catch (SqlException SQLException)
            {
                blnSuccess = false;
                throw SQLException;
            }
            catch (Exception Exception)
            {
                blnSuccess = false;
                throw Exception;
            }

            return blnSuccess;
        }
        #endregion SelectPayForPayStatusOpenedandBackProcessedByFKEmployee

        #region SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKEmployee
        /// <summary>
        /// Employee fetch through spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByEmployee.
        /// The procedure name is the method name without "FK", as in every method here.
        /// </summary>
        public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKEmployee(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnection = "";
            try
            {
                // Create the connection string required.
                clsConnection aclsConnection = new clsConnection();
                blnSuccess = aclsConnection.GetConnectionString(ref strConnection);

                // Declare the connection.
                using (SqlConnection aconDALConnection = new SqlConnection(strConnection))
                {
                    // Declare the command.
                    SqlCommand acomDALCommand = new SqlCommand();

                    // Get the procedure's full name.
                    strProcedure = "spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByEmployee";

                    // Set the command's properties.
                    acomDALCommand.CommandType = CommandType.StoredProcedure;
                    acomDALCommand.CommandText = strProcedure;

                    // Set the command's parameter.
                    acomDALCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    // Set the connection for the command.
                    acomDALCommand.Connection = aconDALConnection;

                    // Open the connection.
                    aconDALConnection.Open();

                    // Execute the procedure.
                    rdtPay.Load(acomDALCommand.ExecuteReader());
                    // The count includes rows already in rdtPay, so a non-empty table passed in gives
                    // true even if the procedure returned nothing.
                    if (rdtPay.Rows.Count == 0)
                    {
                        // No data found.
                        blnSuccess = false;
                    }

                    // Close the connection.
                    aconDALConnection.Close();
                }
            }

            // Trap any errors.
            catch (SqlException SQLException)
            {
                blnSuccess = false;
                throw SQLException;
            }
            catch (Exception Exception)
            {
                blnSuccess = false;
                throw Exception;
            }

            return blnSuccess;
        }
        #endregion SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKEmployee

        #region SelectPayForPayStatusNoneByFKDivision
        /// <summary>
        /// Fills rdtPay for one division from spSelectPayForPayStatusNoneByDivision, with vintFK as
        /// the division key. This is the first of ten division fetches that differ only in the
        /// procedure name.
        /// </summary>
        public bool SelectPayForPayStatusNoneByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnection = "";
            try
            {
                // Create the connection string required.
                clsConnection aclsConnection = new clsConnection();
                blnSuccess = aclsConnection.GetConnectionString(ref strConnection);

                // Declare the connection.
                using (SqlConnection aconDALConnection = new SqlConnection(strConnection))
                {
                    // Declare the command.
                    SqlCommand acomDALCommand = new SqlCommand();

                    // Get the procedure's full name.
                    strProcedure = "spSelectPayForPayStatusNoneByDivision";

                    // Set the command's properties.
                    acomDALCommand.CommandType = CommandType.StoredProcedure;
                    acomDALCommand.CommandText = strProcedure;

                    // Set the command's parameter.
                    acomDALCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    // Set the connection for the command.
                    acomDALCommand.Connection = aconDALConnection;

                    // Open the connection.
                    aconDALConnection.Open();

                    // Execute the procedure.
                    rdtPay.Load(acomDALCommand.ExecuteReader());
                    // The count includes rows already in rdtPay before this call.
                    if (rdtPay.Rows.Count == 0)
                    {
                        // No data found.
                        blnSuccess = false;
                    }

                    // Close the connection.
                    aconDALConnection.Close();
                }
            }

            // Trap any errors.
            catch (SqlException SQLException)
            {
                blnSuccess = false;
                throw SQLException;
            }
            catch (Exception Exception)
            {
                blnSuccess = false;
                throw Exception;
            }

            return blnSuccess;
        }
        #endregion SelectPayForPayStatusNoneByFKDivision

        #region SelectPayForPayStatusOpenedByFKDivision
        /// <summary>
        /// Division fetch through spSelectPayForPayStatusOpenedByDivision. It returns true only
        /// with a connection string and at least one row in the table.
        /// </summary>
        public bool SelectPayForPayStatusOpenedByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnection = "";
            try
            {
                // Create the connection string required.
                clsConnection aclsConnection = new clsConnection();
                blnSuccess = aclsConnection.GetConnectionString(ref strConnection);

                // Declare the connection.
                using (SqlConnection aconDALConnection = new SqlConnection(strConnection))
                {
                    // Declare the command.
                    SqlCommand acomDALCommand = new SqlCommand();

                    // Get the procedure's full name.
                    strProcedure = "spSelectPayForPayStatusOpenedByDivision";

                    // Set the command's properties.
                    acomDALCommand.CommandType = CommandType.StoredProcedure;
                    acomDALCommand.CommandText = strProcedure;

                    // Set the command's parameter.
                    acomDALCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    // Set the connection for the command.
                    acomDALCommand.Connection = aconDALConnection;

                    // Open the connection.
                    aconDALConnection.Open();

                    // Execute the procedure.
                    rdtPay.Load(acomDALCommand.ExecuteReader());
                    // The count includes rows already in rdtPay before this call.
                    if (rdtPay.Rows.Count == 0)
                    {
                        // No data found.
                        blnSuccess = false;
                    }

                    // Close the connection.
                    aconDALConnection.Close();
                }
            }

            // Trap any errors.
            catch (SqlException SQLException)
            {
                blnSuccess = false;
                throw SQLException;
            }
            catch (Exception Exception)
            {
                blnSuccess = false;
                throw Exception;
            }

            return blnSuccess;
        }
        #endregion SelectPayForPayStatusOpenedByFKDivision

        #region SelectPayForPayStatusOpenandPaidByFKDivision
        /// <summary>
        /// Division fetch through spSelectPayForPayStatusOpenandPaidByDivision. Note the spelling
        /// "Openand", not "Opened", which must match the deployed procedure.
        /// </summary>
        public bool SelectPayForPayStatusOpenandPaidByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnection = "";
            try
            {
                // Create the connection string required.
                clsConnection aclsConnection = new clsConnection();
                blnSuccess = aclsConnection.GetConnectionString(ref strConnection);

                // Declare the connection.
                using (SqlConnection aconDALConnection = new SqlConnection(strConnection))
                {
                    // Declare the command.
                    SqlCommand acomDALCommand = new SqlCommand();

                    // Get the procedure's full name.
                    strProcedure = "spSelectPayForPayStatusOpenandPaidByDivision";

                    // Set the command's properties.
                    acomDALCommand.CommandType = CommandType.StoredProcedure;
                    acomDALCommand.CommandText = strProcedure;

                    // Set the command's parameter.
                    acomDALCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    // Set the connection for the command.
                    acomDALCommand.Connection = aconDALConnection;

                    // Open the connection.
                    aconDALConnection.Open();

                    // Execute the procedure.
                    rdtPay.Load(acomDALCommand.ExecuteReader());
                    // The count includes rows already in rdtPay before this call.
                    if (rdtPay.Rows.Count == 0)
                    {
                        // No data found.
                        blnSuccess = false;
                    }

                    // Close the connection.
                    aconDALConnection.Close();
                }
            }

            // Trap any errors.
            catch (SqlException SQLException)
            {
                blnSuccess = false;
                throw SQLException;
            }
            catch (Exception Exception)
            {
                blnSuccess = false;
                throw Exception;
            }

            return blnSuccess;
        }
        #endregion SelectPayForPayStatusOpenandPaidByFKDivision

        #region SelectPayForPayStatusClosedByFKDivision
        /// <summary>
        /// Division fetch through spSelectPayForPayStatusClosedByDivision, with vintFK as the
        /// division key.
        /// </summary>
        public bool SelectPayForPayStatusClosedByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnection = "";
            try
            {
                // Create the connection string required.
                clsConnection aclsConnection = new clsConnection();
                blnSuccess = aclsConnection.GetConnectionString(ref strConnection);

                // Declare the connection.
                using (SqlConnection aconDALConnection = new SqlConnection(strConnection))
                {
                    // Declare the command.
                    SqlCommand acomDALCommand = new SqlCommand();

                    // Get the procedure's full name.
                    strProcedure = "spSelectPayForPayStatusClosedByDivision";

                    // Set the command's properties.
                    acomDALCommand.CommandType = CommandType.StoredProcedure;
                    acomDALCommand.CommandText = strProcedure;

                    // Set the command's parameter.
                    acomDALCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    // Set the connection for the command.
                    acomDALCommand.Connection = aconDALConnection;

                    // Open the connection.
                    aconDALConnection.Open();

                    // Execute the procedure.
                    rdtPay.Load(acomDALCommand.ExecuteReader());
                    // The count includes rows already in rdtPay before this call.
                    if (rdtPay.Rows.Count == 0)
                    {
                        // No data found.
                        blnSuccess = false;
                    }

                    // Close the connection.
                    aconDALConnection.Close();
                }
            }

            // Trap any errors.
            catch (SqlException SQLException)
            {
                blnSuccess = false;
                throw SQLException;
            }
            catch (Exception Exception)
            {
                blnSuccess = false;
                throw Exception;
            }

            return blnSuccess;
        }
        #endregion SelectPayForPayStatusClosedByFKDivision

        #region SelectPayForPayStatusSupersededByFKDivision
        /// <summary>
        /// Division fetch through spSelectPayForPayStatusSupersededByDivision, with vintFK as the
        /// division key.
        /// </summary>
        public bool SelectPayForPayStatusSupersededByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnection = "";
            try
            {
                // Create the connection string required.
                clsConnection aclsConnection = new clsConnection();
                blnSuccess = aclsConnection.GetConnectionString(ref strConnection);

                // Declare the connection.
                using (SqlConnection aconDALConnection = new SqlConnection(strConnection))
                {
                    // Declare the command.
                    SqlCommand acomDALCommand = new SqlCommand();

                    // Get the procedure's full name.
                    strProcedure = "spSelectPayForPayStatusSupersededByDivision";

                    // Set the command's properties.
                    acomDALCommand.CommandType = CommandType.StoredProcedure;
                    acomDALCommand.CommandText = strProcedure;

                    // Set the command's parameter.
                    acomDALCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    // Set the connection for the command.
                    acomDALCommand.Connection = aconDALConnection;

                    // Open the connection.
                    aconDALConnection.Open();

                    // Execute the procedure.
                    rdtPay.Load(acomDALCommand.ExecuteReader());
                    // The count includes rows already in rdtPay before this call.
                    if (rdtPay.Rows.Count == 0)
                    {
                        // No data found.
                        blnSuccess = false;
                    }

                    // Close the connection.
                    aconDALConnection.Close();
                }
            }

            // Trap any errors.
            catch (SqlException SQLException)
            {
                blnSuccess = false;
                throw SQLException;
            }
            catch (Exception Exception)
            {
                blnSuccess = false;
                throw Exception;
            }

            return blnSuccess;
        }
        #endregion SelectPayForPayStatusSupersededByFKDivision

        #region SelectPayForPayStatusSavedAndEmpChangedByFKDivision
        /// <summary>
        /// Division fetch through spSelectPayForPayStatusSavedAndEmpChangedByDivision, with vintFK
        /// as the division key.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndEmpChangedByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnection = "";
            try
            {
                // Create the connection string required.
                clsConnection aclsConnection = new clsConnection();
                blnSuccess = aclsConnection.GetConnectionString(ref strConnection);

                // Declare the connection.
                using (SqlConnection aconDALConnection = new SqlConnection(strConnection))
                {
                    // Declare the command.
                    SqlCommand acomDALCommand = new SqlCommand();

                    // Get the procedure's full name.
                    strProcedure = "spSelectPayForPayStatusSavedAndEmpChangedByDivision";

                    // Set the command's properties.
                    acomDALCommand.CommandType = CommandType.StoredProcedure;
                    acomDALCommand.CommandText = strProcedure;

                    // Set the command's parameter.
                    acomDALCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    // Set the connection for the command.
                    acomDALCommand.Connection = aconDALConnection;

                    // Open the connection.
                    aconDALConnection.Open();

                    // Execute the procedure.
                    rdtPay.Load(acomDALCommand.ExecuteReader());
                    // The count includes rows already in rdtPay before this call.
                    if (rdtPay.Rows.Count == 0)
                    {
                        // No data found.
                        blnSuccess = false;
                    }

                    // Close the connection.
                    aconDALConnection.Close();
                }
            }

            // Trap any errors.
            catch (SqlException SQLException)
            {
                blnSuccess = false;
                throw SQLException;
            }
            catch (Exception Exception)
            {
                blnSuccess = false;
                throw Exception;
            }

            return blnSuccess;
        }
        #endregion SelectPayForPayStatusSavedAndEmpChangedByFKDivision

        #region SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKDivision
        /// <summary>
        /// Division fetch through spSelectPayForPayStatusSavedAndEmpPayFreqChangedByDivision, with
        /// vintFK as the division key.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnection = "";
            try
            {
                // Create the connection string required.
                clsConnection aclsConnection = new clsConnection();
                blnSuccess = aclsConnection.GetConnectionString(ref strConnection);

                // Declare the connection.
                using (SqlConnection aconDALConnection = new SqlConnection(strConnection))
                {
                    // Declare the command.
                    SqlCommand acomDALCommand = new SqlCommand();

                    // Get the procedure's full name.
                    strProcedure = "spSelectPayForPayStatusSavedAndEmpPayFreqChangedByDivision";

                    // Set the command's properties.
                    acomDALCommand.CommandType = CommandType.StoredProcedure;
                    acomDALCommand.CommandText = strProcedure;

                    // Set the command's parameter.
                    acomDALCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    // Set the connection for the command.
                    acomDALCommand.Connection = aconDALConnection;

                    // Open the connection.
                    aconDALConnection.Open();

                    // Execute the procedure.
                    rdtPay.Load(acomDALCommand.ExecuteReader());
                    // The count includes rows already in rdtPay before this call.
                    if (rdtPay.Rows.Count == 0)
                    {
                        // No data found.
                        blnSuccess = false;
                    }

                    // Close the connection.
                    aconDALConnection.Close();
                }
            }

            // Trap any errors.
            catch (SqlException SQLException)
            {
                blnSuccess = false;
                throw SQLException;
            }
            catch (Exception Exception)
            {
                blnSuccess = false;
                throw Exception;
            }

            return blnSuccess;
        }
        #endregion SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKDivision

        #region SelectPayForPayStatusSavedAndPayParamChangedByFKDivision
        /// <summary>
        /// Division fetch through spSelectPayForPayStatusSavedAndPayParamChangedByDivision. It is
        /// the division counterpart of the first employee fetch in this class.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndPayParamChangedByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnection = "";
            try
            {
                // Create the connection string required.
                clsConnection aclsConnection = new clsConnection();
                blnSuccess = aclsConnection.GetConnectionString(ref strConnection);

                // Declare the connection.
                using (SqlConnection aconDALConnection = new SqlConnection(strConnection))
                {
                    // Declare the command.
                    SqlCommand acomDALCommand = new SqlCommand();

                    // Get the procedure's full name.
                    strProcedure = "spSelectPayForPayStatusSavedAndPayParamChangedByDivision";

                    // Set the command's properties.
                    acomDALCommand.CommandType = CommandType.StoredProcedure;
                    acomDALCommand.CommandText = strProcedure;

                    // Set the command's parameter.
                    acomDALCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    // Set the connection for the command.
                    acomDALCommand.Connection = aconDALConnection;

                    // Open the connection.
                    aconDALConnection.Open();

                    // Execute the procedure.
                    rdtPay.Load(acomDALCommand.ExecuteReader());
                    // The count includes rows already in rdtPay before this call.
                    if (rdtPay.Rows.Count == 0)
                    {
                        // No data found.
                        blnSuccess = false;
                    }

                    // Close the connection.
                    aconDALConnection.Close();
                }
            }

            // Trap any errors.
            catch (SqlException SQLException)
            {
                blnSuccess = false;
                throw SQLException;
            }
            catch (Exception Exception)
            {
                blnSuccess = false;
                throw Exception;
            }

            return blnSuccess;
        }
        #endregion SelectPayForPayStatusSavedAndPayParamChangedByFKDivision

        #region SelectPayForPayStatusOpenedandBackProcessedByFKDivision
        /// <summary>
        /// Division fetch through spSelectPayForPayStatusOpenedandBackProcessedByDivision. It is
        /// the division counterpart of the second employee fetch.
        /// </summary>
        public bool SelectPayForPayStatusOpenedandBackProcessedByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnection = "";
            try
            {
                // Create the connection string required.
                clsConnection aclsConnection = new clsConnection();
                blnSuccess = aclsConnection.GetConnectionString(ref strConnection);

                // Declare the connection.
                using (SqlConnection aconDALConnection = new SqlConnection(strConnection))
                {
                    // Declare the command.
                    SqlCommand acomDALCommand = new SqlCommand();

                    // Get the procedure's full name.
                    strProcedure = "spSelectPayForPayStatusOpenedandBackProcessedByDivision";

                    // Set the command's properties.
                    acomDALCommand.CommandType = CommandType.StoredProcedure;
                    acomDALCommand.CommandText = strProcedure;

                    // Set the command's parameter.
                    acomDALCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    // Set the connection for the command.
                    acomDALCommand.Connection = aconDALConnection;

                    // Open the connection.
                    aconDALConnection.Open();

                    // Execute the procedure.
                    rdtPay.Load(acomDALCommand.ExecuteReader());
                    // The count includes rows already in rdtPay before this call.
                    if (rdtPay.Rows.Count == 0)
                    {
                        // No data found.
                        blnSuccess = false;
                    }

                    // Close the connection.
                    aconDALConnection.Close();
                }
            }

            // Trap any errors.
            catch (SqlException SQLException)
            {
                blnSuccess = false;
                throw SQLException;
            }
            catch (Exception Exception)
            {
                blnSuccess = false;
                throw Exception;
            }

            return blnSuccess;
        }
        #endregion SelectPayForPayStatusOpenedandBackProcessedByFKDivision

        #region SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKDivision
        /// <summary>
        /// Division fetch through spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByDivision.
        /// It is the last of the division group and mirrors the third employee fetch.
        /// </summary>
        public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnection = "";
            try
            {
                // Create the connection string required.
                clsConnection aclsConnection = new clsConnection();
                blnSuccess = aclsConnection.GetConnectionString(ref strConnection);

                // Declare the connection.
                using (SqlConnection aconDALConnection = new SqlConnection(strConnection))
                {
                    // Declare the command.
                    SqlCommand acomDALCommand = new SqlCommand();

                    // Get the procedure's full name.
                    strProcedure = "spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByDivision";

                    // Set the command's properties.
                    acomDALCommand.CommandType = CommandType.StoredProcedure;
                    acomDALCommand.CommandText = strProcedure;

                    // Set the command's parameter.
                    acomDALCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    // Set the connection for the command.
                    acomDALCommand.Connection = aconDALConnection;

                    // Open the connection.
                    aconDALConnection.Open();

                    // Execute the procedure.
                    rdtPay.Load(acomDALCommand.ExecuteReader());
                    // The count includes rows already in rdtPay before this call.
                    if (rdtPay.Rows.Count == 0)
                    {
                        // No data found.
                        blnSuccess = false;
                    }

                    // Close the connection.
                    aconDALConnection.Close();
                }
            }

            // Trap any errors.
            catch (SqlException SQLException)
            {
                blnSuccess = false;
                throw SQLException;
            }
            catch (Exception Exception)
            {
                blnSuccess = false;
                throw Exception;
            }

            return blnSuccess;
        }
        #endregion SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKDivision

        #region SelectPayForPayStatusNoneByFKDepartment
        /// <summary>
        /// Fills rdtPay for one department from spSelectPayForPayStatusNoneByDepartment, with
        /// vintFK as the department key. This is the first of ten department fetches that mirror
        /// the division group in the same order.
        /// </summary>
        public bool SelectPayForPayStatusNoneByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnection = "";
            try
            {
                // Create the connection string required.
                clsConnection aclsConnection = new clsConnection();
                blnSuccess = aclsConnection.GetConnectionString(ref strConnection);

                // Declare the connection.
                using (SqlConnection aconDALConnection = new SqlConnection(strConnection))
                {
                    // Declare the command.
                    SqlCommand acomDALCommand = new SqlCommand();

                    // Get the procedure's full name.
                    strProcedure = "spSelectPayForPayStatusNoneByDepartment";

                    // Set the command's properties.
                    acomDALCommand.CommandType = CommandType.StoredProcedure;
                    acomDALCommand.CommandText = strProcedure;

                    // Set the command's parameter.
                    acomDALCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    // Set the connection for the command.
                    acomDALCommand.Connection = aconDALConnection;

                    // Open the connection.
                    aconDALConnection.Open();

                    // Execute the procedure.
                    rdtPay.Load(acomDALCommand.ExecuteReader());
                    // The count includes rows already in rdtPay before this call.
                    if (rdtPay.Rows.Count == 0)
                    {
                        // No data found.
                        blnSuccess = false;
                    }

                    // Close the connection.
                    aconDALConnection.Close();
                }
            }

            // Trap any errors.
            catch (SqlException SQLException)
            {
                blnSuccess = false;
                throw SQLException;
            }
            catch (Exception Exception)
            {
                blnSuccess = false;
                throw Exception;
            }

            return blnSuccess;
        }
        #endregion SelectPayForPayStatusNoneByFKDepartment

        #region SelectPayForPayStatusOpenedByFKDepartment
        /// <summary>
        /// Department fetch through spSelectPayForPayStatusOpenedByDepartment, with vintFK as the
        /// department key.
        /// </summary>
        public bool SelectPayForPayStatusOpenedByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnection = "";
            try
            {
                // Create the connection string required.
                clsConnection aclsConnection = new clsConnection();
                blnSuccess = aclsConnection.GetConnectionString(ref strConnection);

                // Declare the connection.
                using (SqlConnection aconDALConnection = new SqlConnection(strConnection))
                {
                    // Declare the command.
                    SqlCommand acomDALCommand = new SqlCommand();

                    // Get the procedure's full name.
                    strProcedure = "spSelectPayForPayStatusOpenedByDepartment";

                    // Set the command's properties.
                    acomDALCommand.CommandType = CommandType.StoredProcedure;
                    acomDALCommand.CommandText = strProcedure;

                    // Set the command's parameter.
                    acomDALCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    // Set the connection for the command.
                    acomDALCommand.Connection = aconDALConnection;

                    // Open the connection.
                    aconDALConnection.Open();

                    // Execute the procedure.
                    rdtPay.Load(acomDALCommand.ExecuteReader());
                    // The count includes rows already in rdtPay before this call.
                    if (rdtPay.Rows.Count == 0)
                    {
                        // No data found.
                        blnSuccess = false;
                    }

                    // Close the connection.
                    aconDALConnection.Close();
                }
            }

            // Trap any errors.
            catch (SqlException SQLException)
            {
                blnSuccess = false;
                throw SQLException;
            }
            catch (Exception Exception)
            {
                blnSuccess = false;
                throw Exception;
            }

            return blnSuccess;
        }
        #endregion SelectPayForPayStatusOpenedByFKDepartment

        #region SelectPayForPayStatusOpenandPaidByFKDepartment
        /// <summary>
        /// Department fetch through spSelectPayForPayStatusOpenandPaidByDepartment. The same
        /// "Openand" spelling applies as in the division procedure.
        /// </summary>
        public bool SelectPayForPayStatusOpenandPaidByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnection = "";
            try
            {
                // Create the connection string required.
                clsConnection aclsConnection = new clsConnection();
                blnSuccess = aclsConnection.GetConnectionString(ref strConnection);

                // Declare the connection.
                using (SqlConnection aconDALConnection = new SqlConnection(strConnection))
                {
                    // Declare the command.
                    SqlCommand acomDALCommand = new SqlCommand();

                    // Get the procedure's full name.
                    strProcedure = "spSelectPayForPayStatusOpenandPaidByDepartment";

                    // Set the command's properties.
                    acomDALCommand.CommandType = CommandType.StoredProcedure;
                    acomDALCommand.CommandText = strProcedure;

                    // Set the command's parameter.
                    acomDALCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    // Set the connection for the command.
                    acomDALCommand.Connection = aconDALConnection;

                    // Open the connection.
                    aconDALConnection.Open();

                    // Execute the procedure.
                    rdtPay.Load(acomDALCommand.ExecuteReader());
                    // The count includes rows already in rdtPay before this call.
                    if (rdtPay.Rows.Count == 0)
                    {
                        // No data found.
                        blnSuccess = false;
                    }

                    // Close the connection.
                    aconDALConnection.Close();
                }
            }

            // Trap any errors.
            catch (SqlException SQLException)
            {
                blnSuccess = false;
                throw SQLException;
            }
            catch (Exception Exception)
            {
                blnSuccess = false;
                throw Exception;
            }

            return blnSuccess;
        }
        #endregion SelectPayForPayStatusOpenandPaidByFKDepartment

        #region SelectPayForPayStatusClosedByFKDepartment
        /// <summary>
        /// Department fetch through spSelectPayForPayStatusClosedByDepartment, with vintFK as the
        /// department key.
        /// </summary>
        public bool SelectPayForPayStatusClosedByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnection = "";
            try
            {
                // Create the connection string required.
                clsConnection aclsConnection = new clsConnection();
                blnSuccess = aclsConnection.GetConnectionString(ref strConnection);

                // Declare the connection.
                using (SqlConnection aconDALConnection = new SqlConnection(strConnection))
                {
                    // Declare the command.
                    SqlCommand acomDALCommand = new SqlCommand();

                    // Get the procedure's full name.
                    strProcedure = "spSelectPayForPayStatusClosedByDepartment";

                    // Set the command's properties.
                    acomDALCommand.CommandType = CommandType.StoredProcedure;
                    acomDALCommand.CommandText = strProcedure;

                    // Set the command's parameter.
                    acomDALCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    // Set the connection for the command.
                    acomDALCommand.Connection = aconDALConnection;

                    // Open the connection.
                    aconDALConnection.Open();

                    // Execute the procedure.
                    rdtPay.Load(acomDALCommand.ExecuteReader());
                    // The count includes rows already in rdtPay before this call.
                    if (rdtPay.Rows.Count == 0)
                    {
                        // No data found.
                        blnSuccess = false;
                    }

                    // Close the connection.
                    aconDALConnection.Close();
                }
            }

            // Trap any errors.
            catch (SqlException SQLException)
            {
                blnSuccess = false;
                throw SQLException;
            }
            catch (Exception Exception)
            {
                blnSuccess = false;
                throw Exception;
            }

            return blnSuccess;
        }
        #endregion SelectPayForPayStatusClosedByFKDepartment

        #region SelectPayForPayStatusSupersededByFKDepartment
        /// <summary>
        /// Department fetch through spSelectPayForPayStatusSupersededByDepartment, with vintFK as
        /// the department key.
        /// </summary>
        public bool SelectPayForPayStatusSupersededByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnection = "";
            try
            {
                // Create the connection string required.
                clsConnection aclsConnection = new clsConnection();
                blnSuccess = aclsConnection.GetConnectionString(ref strConnection);

                // Declare the connection.
                using (SqlConnection aconDALConnection = new SqlConnection(strConnection))
                {
                    // Declare the command.
                    SqlCommand acomDALCommand = new SqlCommand();

                    // Get the procedure's full name.
                    strProcedure = "spSelectPayForPayStatusSupersededByDepartment";

                    // Set the command's properties.
                    acomDALCommand.CommandType = CommandType.StoredProcedure;
                    acomDALCommand.CommandText = strProcedure;

                    // Set the command's parameter.
                    acomDALCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    // Set the connection for the command.
                    acomDALCommand.Connection = aconDALConnection;

                    // Open the connection.
                    aconDALConnection.Open();

                    // Execute the procedure.
                    rdtPay.Load(acomDALCommand.ExecuteReader());
                    // The count includes rows already in rdtPay before this call.
                    if (rdtPay.Rows.Count == 0)
                    {
                        // No data found.
                        blnSuccess = false;
                    }

                    // Close the connection.
                    aconDALConnection.Close();
                }
            }

            // Trap any errors.
            catch (SqlException SQLException)
            {
                blnSuccess = false;
                throw SQLException;
            }
            catch (Exception Exception)
            {
                blnSuccess = false;
                throw Exception;
            }

            return blnSuccess;
        }
        #endregion SelectPayForPayStatusSupersededByFKDepartment

        #region SelectPayForPayStatusSavedAndEmpChangedByFKDepartment
        /// <summary>
        /// Department fetch through spSelectPayForPayStatusSavedAndEmpChangedByDepartment, with
        /// vintFK as the department key.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndEmpChangedByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnection = "";
            try
            {
                // Create the connection string required.
                clsConnection aclsConnection = new clsConnection();
                blnSuccess = aclsConnection.GetConnectionString(ref strConnection);

                // Declare the connection.
                using (SqlConnection aconDALConnection = new SqlConnection(strConnection))
                {
                    // Declare the command.
                    SqlCommand acomDALCommand = new SqlCommand();

                    // Get the procedure's full name.
                    strProcedure = "spSelectPayForPayStatusSavedAndEmpChangedByDepartment";

                    // Set the command's properties.
                    acomDALCommand.CommandType = CommandType.StoredProcedure;
                    acomDALCommand.CommandText = strProcedure;

                    // Set the command's parameter.
                    acomDALCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    // Set the connection for the command.
                    acomDALCommand.Connection = aconDALConnection;

                    // Open the connection.
                    aconDALConnection.Open();

                    // Execute the procedure.
                    rdtPay.Load(acomDALCommand.ExecuteReader());
                    // The count includes rows already in rdtPay before this call.
                    if (rdtPay.Rows.Count == 0)
                    {
                        // No data found.
                        blnSuccess = false;
                    }

                    // Close the connection.
                    aconDALConnection.Close();
                }
            }

            // Trap any errors.
            catch (SqlException SQLException)
            {
                blnSuccess = false;
                throw SQLException;
            }
            catch (Exception Exception)
            {
                blnSuccess = false;
                throw Exception;
            }

            return blnSuccess;
        }
        #endregion SelectPayForPayStatusSavedAndEmpChangedByFKDepartment

        #region SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKDepartment
        /// <summary>
        /// Department fetch through spSelectPayForPayStatusSavedAndEmpPayFreqChangedByDepartment,
        /// with vintFK as the department key.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnection = "";
            try
            {
                // Create the connection string required.
                clsConnection aclsConnection = new clsConnection();
                blnSuccess = aclsConnection.GetConnectionString(ref strConnection);

                // Declare the connection.
                using (SqlConnection aconDALConnection = new SqlConnection(strConnection))
                {
                    // Declare the command.
                    SqlCommand acomDALCommand = new SqlCommand();

                    // Get the procedure's full name.
                    strProcedure = "spSelectPayForPayStatusSavedAndEmpPayFreqChangedByDepartment";

                    // Set the command's properties.
                    acomDALCommand.CommandType = CommandType.StoredProcedure;
                    acomDALCommand.CommandText = strProcedure;

                    // Set the command's parameter.
                    acomDALCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    // Set the connection for the command.
                    acomDALCommand.Connection = aconDALConnection;

                    // Open the connection.
                    aconDALConnection.Open();

                    // Execute the procedure.
                    rdtPay.Load(acomDALCommand.ExecuteReader());
                    // The count includes rows already in rdtPay before this call.
                    if (rdtPay.Rows.Count == 0)
                    {
                        // No data found.
                        blnSuccess = false;
                    }

                    // Close the connection.
                    aconDALConnection.Close();
                }
            }

            // Trap any errors.
            catch (SqlException SQLException)
            {
                blnSuccess = false;
                throw SQLException;
            }
            catch (Exception Exception)
            {
                blnSuccess = false;
                throw Exception;
            }

            return blnSuccess;
        }
        #endregion SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKDepartment

        #region SelectPayForPayStatusSavedAndPayParamChangedByFKDepartment
        /// <summary>
        /// Department fetch through spSelectPayForPayStatusSavedAndPayParamChangedByDepartment,
        /// with vintFK as the department key.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndPayParamChangedByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnection = "";
            try
            {
                // Create the connection string required.
                clsConnection aclsConnection = new clsConnection();
                blnSuccess = aclsConnection.GetConnectionString(ref strConnection);

                // Declare the connection.
                using (SqlConnection aconDALConnection = new SqlConnection(strConnection))
                {
                    // Declare the command.
                    SqlCommand acomDALCommand = new SqlCommand();

                    // Get the procedure's full name.
                    strProcedure = "spSelectPayForPayStatusSavedAndPayParamChangedByDepartment";

                    // Set the command's properties.
                    acomDALCommand.CommandType = CommandType.StoredProcedure;
                    acomDALCommand.CommandText = strProcedure;

                    // Set the command's parameter.
                    acomDALCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    // Set the connection for the command.
                    acomDALCommand.Connection = aconDALConnection;

                    // Open the connection.
                    aconDALConnection.Open();

                    // Execute the procedure.
                    rdtPay.Load(acomDALCommand.ExecuteReader());
                    // The count includes rows already in rdtPay before this call.
                    if (rdtPay.Rows.Count == 0)
                    {
                        // No data found.
                        blnSuccess = false;
                    }

                    // Close the connection.
                    aconDALConnection.Close();
                }
            }

            // Trap any errors.
            catch (SqlException SQLException)
            {
                blnSuccess = false;
                throw SQLException;
            }
            catch (Exception Exception)
            {
                blnSuccess = false;
                throw Exception;
            }

            return blnSuccess;
        }
        #endregion SelectPayForPayStatusSavedAndPayParamChangedByFKDepartment

        #region SelectPayForPayStatusOpenedandBackProcessedByFKDepartment
        /// <summary>
        /// Department fetch through spSelectPayForPayStatusOpenedandBackProcessedByDepartment, with
        /// vintFK as the department key.
        /// </summary>
        public bool SelectPayForPayStatusOpenedandBackProcessedByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnection = "";
            try
            {
                // Create the connection string required.
                clsConnection aclsConnection = new clsConnection();
                blnSuccess = aclsConnection.GetConnectionString(ref strConnection);

                // Declare the connection.
                using (SqlConnection aconDALConnection = new SqlConnection(strConnection))
                {
                    // Declare the command.
                    SqlCommand acomDALCommand = new SqlCommand();

                    // Get the procedure's full name.
                    strProcedure = "spSelectPayForPayStatusOpenedandBackProcessedByDepartment";

                    // Set the command's properties.
                    acomDALCommand.CommandType = CommandType.StoredProcedure;
                    acomDALCommand.CommandText = strProcedure;

                    // Set the command's parameter.
                    acomDALCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    // Set the connection for the command.
                    acomDALCommand.Connection = aconDALConnection;

                    // Open the connection.
                    aconDALConnection.Open();

                    // Execute the procedure.
                    rdtPay.Load(acomDALCommand.ExecuteReader());
                    // The count includes rows already in rdtPay before this call.
                    if (rdtPay.Rows.Count == 0)
                    {
                        // No data found.
                        blnSuccess = false;
                    }

                    // Close the connection.
                    aconDALConnection.Close();
                }
            }

            // Trap any errors.
            catch (SqlException SQLException)
            {
                blnSuccess = false;
                throw SQLException;
            }
            catch (Exception Exception)
            {
                blnSuccess = false;
                throw Exception;
            }

            return blnSuccess;
        }
        #endregion SelectPayForPayStatusOpenedandBackProcessedByFKDepartment

        #region SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKDepartment
        /// <summary>
        /// Department fetch through
        /// spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByDepartment. It is the last of the
        /// department group.
        /// </summary>
        public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnection = "";
            try
            {
                // Create the connection string required.
                clsConnection aclsConnection = new clsConnection();
                blnSuccess = aclsConnection.GetConnectionString(ref strConnection);

                // Declare the connection.
                using (SqlConnection aconDALConnection = new SqlConnection(strConnection))
                {
                    // Declare the command.
                    SqlCommand acomDALCommand = new SqlCommand();

                    // Get the procedure's full name.
                    strProcedure = "spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByDepartment";

                    // Set the command's properties.
                    acomDALCommand.CommandType = CommandType.StoredProcedure;
                    acomDALCommand.CommandText = strProcedure;

                    // Set the command's parameter.
                    acomDALCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    // Set the connection for the command.
                    acomDALCommand.Connection = aconDALConnection;

                    // Open the connection.
                    aconDALConnection.Open();

                    // Execute the procedure.
                    rdtPay.Load(acomDALCommand.ExecuteReader());
                    // The count includes rows already in rdtPay before this call.
                    if (rdtPay.Rows.Count == 0)
                    {
                        // No data found.
                        blnSuccess = false;
                    }

                    // Close the connection.
                    aconDALConnection.Close();
                }
            }

            // Trap any errors.
            catch (SqlException SQLException)
            {
                blnSuccess = false;
                throw SQLException;
            }
            catch (Exception Exception)
            {
                blnSuccess = false;
                throw Exception;
            }

            return blnSuccess;
        }
        #endregion SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKDepartment

        #region SelectPayForPayStatusNoneByFKLocation
        /// <summary>
        /// Fills rdtPay for one location from spSelectPayForPayStatusNoneByLocation, with vintFK as
        /// the location key. Only the None and Opened statuses have location fetches in this class.
        /// </summary>
        public bool SelectPayForPayStatusNoneByFKLocation(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnection = "";
            try
            {
                // Create the connection string required.
                clsConnection aclsConnection = new clsConnection();
                blnSuccess = aclsConnection.GetConnectionString(ref strConnection);

                // Declare the connection.
                using (SqlConnection aconDALConnection = new SqlConnection(strConnection))
                {
                    // Declare the command.
                    SqlCommand acomDALCommand = new SqlCommand();

                    // Get the procedure's full name.
                    strProcedure = "spSelectPayForPayStatusNoneByLocation";

                    // Set the command's properties.
                    acomDALCommand.CommandType = CommandType.StoredProcedure;
                    acomDALCommand.CommandText = strProcedure;

                    // Set the command's parameter.
                    acomDALCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    // Set the connection for the command.
                    acomDALCommand.Connection = aconDALConnection;

                    // Open the connection.
                    aconDALConnection.Open();

                    // Execute the procedure.
                    rdtPay.Load(acomDALCommand.ExecuteReader());
                    // The count includes rows already in rdtPay before this call.
                    if (rdtPay.Rows.Count == 0)
                    {
                        // No data found.
                        blnSuccess = false;
                    }

                    // Close the connection.
                    aconDALConnection.Close();
                }
            }

            // Trap any errors.
            catch (SqlException SQLException)
            {
                blnSuccess = false;
                throw SQLException;
            }
            catch (Exception Exception)
            {
                blnSuccess = false;
                throw Exception;
            }

            return blnSuccess;
        }
        #endregion SelectPayForPayStatusNoneByFKLocation

        #region SelectPayForPayStatusOpenedByFKLocation
        /// <summary>
        /// Location fetch through spSelectPayForPayStatusOpenedByLocation. It returns true only
        /// with a connection string and at least one row in the table.
        /// </summary>
        public bool SelectPayForPayStatusOpenedByFKLocation(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnection = "";
            try
            {
                // Create the connection string required.
                clsConnection aclsConnection = new clsConnection();
                blnSuccess = aclsConnection.GetConnectionString(ref strConnection);

                // Declare the connection.
                using (SqlConnection aconDALConnection = new SqlConnection(strConnection))
                {
                    // Declare the command.
                    SqlCommand acomDALCommand = new SqlCommand();

                    // Get the procedure's full name.
                    strProcedure = "spSelectPayForPayStatusOpenedByLocation";

                    // Set the command's properties.
                    acomDALCommand.CommandType = CommandType.StoredProcedure;
                    acomDALCommand.CommandText = strProcedure;

                    // Set the command's parameter.
                    acomDALCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    // Set the connection for the command.
                    acomDALCommand.Connection = aconDALConnection;

                    // Open the connection.
                    aconDALConnection.Open();

                    // Execute the procedure.
                    rdtPay.Load(acomDALCommand.ExecuteReader());
                    // The count includes rows already in rdtPay before this call.
                    if (rdtPay.Rows.Count == 0)
                    {
                        // No data found.
                        blnSuccess = false;
                    }

                    // Close the connection.
                    aconDALConnection.Close();
                }
            }

            // Trap any errors.
            catch (SqlException SQLException)
            {
                blnSuccess = false;
                throw SQLException;
            }
            catch (Exception Exception)
            {
                blnSuccess = false;
                throw Exception;
            }

            return blnSuccess;
        }
        #endregion SelectPayForPayStatusOpenedByFKLocation
    } // End of Class
} // End of Namespace
