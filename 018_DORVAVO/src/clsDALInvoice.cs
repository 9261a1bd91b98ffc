/*
 * Wraps the invoice stored procedures of a SQL Server database behind one bool-returning method
 * per procedure, and passes every exception on to the caller. Most methods get a connection string
 * from clsConnection, open a new SqlConnection, run one StoredProcedure command on it and close it
 * again. The select methods load result rows into a typed DataTable that the caller supplies. The
 * delete and update methods judge success by the affected-row count. The InsertRow and UpdateRow
 * overloads that take a connection and a transaction run on the caller's already open connection
 * instead, so several writes can share one transaction. The class holds no fields, so no call
 * depends on an earlier one.
 */
namespace DORVAVO
{
	using System;
	using System.Data;
	using System.Data.SqlClient;
	using DORVAVO.Datasets;
	using GalneRen.Invoicing.Enums;

	/// <summary>
	/// DAL ( Data Access Layer ) Class Invoice. 
	/// </summary>
	public class clsDALInvoice
	{
		/// <summary>
		/// Runs spxSelectCompanyInvoiceStatusBySection with the section key, page number and rows
		/// per page taken from vobjFilters, and loads that page into rdtInvoiceStatus. The filter
		/// values are passed through unchecked, so the procedure decides what the page values mean,
		/// such as whether pages count from 0 or 1. A null vobjFilters fails with a
		/// NullReferenceException, which the general catch rethrows.
		/// </summary>
		public bool SelectCompanyInvoiceStatusBySection( clsDALFilters vobjFilters,ref DORVAVO.Datasets.Extended.dstxCompanyInvoiceStatus.vwCompanyInvoiceStatusDataTable rdtInvoiceStatus)
		{
			bool blnIsSuccessful = true;
			string strSqlStatement = "";
			string strConnectionString = "";

			try
			{
				clsConnection objConnection = new clsConnection();
				// The result of GetConnectionString becomes the starting return value, and the
				// later steps can only lower it to false, never raise it to true. If this lookup
				// reports false, the procedure still runs, but the method returns false even when
				// rows come back.
				blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
				// Each call builds its own SqlConnection, so calls share no connection and no
				// transaction.
				SqlConnection savConnection = new SqlConnection(strConnectionString);
				SqlCommand SavCommand = new SqlCommand();
				SavCommand.CommandType = CommandType.StoredProcedure;
				strSqlStatement = "spxSelectCompanyInvoiceStatusBySection";
				SavCommand.CommandText = strSqlStatement;
				// Stored procedure parameters are bound by name, so these @ names must match the
				// procedure's declaration even where they differ from the filter field names, as
				// @lngPKSection does from intFKSection.
				SavCommand.Parameters.Add("@lngPKSection", SqlDbType.Int).Value = vobjFilters.intFKSection;
				SavCommand.Parameters.Add("@intPageNumber", SqlDbType.Int).Value = vobjFilters.intPageNumber;
				SavCommand.Parameters.Add("@intRowsPerPage", SqlDbType.Int).Value = vobjFilters.intRowsPerPage;

				SavCommand.Connection = savConnection;
				// The command must have its connection assigned and opened before ExecuteReader.
				// Otherwise SqlClient throws InvalidOperationException, which the general catch
				// passes on.
				savConnection.Open();
				// DataTable.Load adds to whatever the table already holds. If the table has a
				// primary key, incoming rows that match existing keys are merged into those rows
				// instead of being added again.
				rdtInvoiceStatus.Load(SavCommand.ExecuteReader());
				// The count covers every row in the table after loading, not just the rows this
				// call returned. Example: a table passed in with 3 rows and a procedure returning
				// 0 rows gives Count 3, so the method returns true.
				if (rdtInvoiceStatus.Rows.Count == 0)
				{
					blnIsSuccessful = false;
				}
				// Close is reached only when every step above succeeded. With connection pooling,
				// which SqlClient enables by default, it returns the physical connection to the
				// pool.
				savConnection.Close();


			}
			catch (System.Data.SqlClient.SqlException exc)
			{
				blnIsSuccessful = false;
				// Database errors and all other failures reach the caller as exceptions, not as a
				// false return. False is left to mean an empty table or a connection string lookup
				// that reported false.
				throw exc;
			}
			catch (System.Exception exc)
			{
				blnIsSuccessful = false;
				throw exc;
			}

			return blnIsSuccessful;
		}

        /// <summary>
        /// Runs spxSelectInvoiceLatestRecord with no parameters and adds its rows to rdtInvoice.
        /// The procedure alone decides which invoice counts as the latest. Rows returned and the
        /// return value follow the same load and count rule as the section query above.
        /// </summary>
        public bool SelecInvoiceLatestRecord( ref DORVAVO.Datasets.Standard.dstInvoice.tblInvoiceDataTable rdtInvoice)
        {
            bool blnIsSuccessful = true;
            string strSqlStatement = "";
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection savConnection = new SqlConnection(strConnectionString);
                SqlCommand SavCommand = new SqlCommand();
                SavCommand.CommandType = CommandType.StoredProcedure;
                strSqlStatement = "spxSelectInvoiceLatestRecord";
                SavCommand.CommandText = strSqlStatement;                

                SavCommand.Connection = savConnection;
                savConnection.Open();
                rdtInvoice.Load(SavCommand.ExecuteReader());
                if (rdtInvoice.Rows.Count == 0)
                {
                    blnIsSuccessful = false;
                }
                savConnection.Close();


            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnIsSuccessful = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnIsSuccessful = false;
                throw exc;
            }

            return blnIsSuccessful;
        }

       public bool SelectInvoiceLatestRecordForCompany(int vlngFKCompany, ref DORVAVO.Datasets.Standard.dstInvoice.tblInvoiceDataTable rdtInvoice)
       {
           bool blnIsSuccessful = true;
           string strSqlStatement = "";
           string strConnectionString = "";

           try
           {
               clsConnection objConnection = new clsConnection();
               blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
               SqlConnection savConnection = new SqlConnection(strConnectionString);
               SqlCommand SavCommand = new SqlCommand();
               SavCommand.CommandType = CommandType.StoredProcedure;
               strSqlStatement = "spxSelectInvoiceLatestRecordForCompany";
               SavCommand.Parameters.Add("@intFKCompany", SqlDbType.Int).Value = vlngFKCompany;
               SavCommand.CommandText = strSqlStatement;

               SavCommand.Connection = savConnection;
               savConnection.Open();
               rdtInvoice.Load(SavCommand.ExecuteReader());
               if (rdtInvoice.Rows.Count == 0)
               {
                   blnIsSuccessful = false;
               }
               savConnection.Close();


           }
           catch (System.Data.SqlClient.SqlException exc)
           {
               blnIsSuccessful = false;
               throw exc;
           }
           catch (System.Exception exc)
           {
               blnIsSuccessful = false;
               throw exc;
           }

           return blnIsSuccessful;
       }

        public bool SelecInvoiceLatestRecordByBureau(int vlngPKContactBureau, ref DORVAVO.Datasets.Standard.dstInvoice.tblInvoiceDataTable rdtInvoice)
        {
            bool blnIsSuccessful = true;
            string strSqlStatement = "";
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection savConnection = new SqlConnection(strConnectionString);
                SqlCommand SavCommand = new SqlCommand();
                SavCommand.CommandType = CommandType.StoredProcedure;
                strSqlStatement = "spxSelectInvoiceLatestRecordByBureau";
                SavCommand.Parameters.Add("@lngPKContactBureau", SqlDbType.Int).Value = vlngPKContactBureau;
                SavCommand.CommandText = strSqlStatement;

                SavCommand.Connection = savConnection;
                savConnection.Open();
                rdtInvoice.Load(SavCommand.ExecuteReader());
                if (rdtInvoice.Rows.Count == 0)
                {
                    blnIsSuccessful = false;
                }
                savConnection.Close();


            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnIsSuccessful = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnIsSuccessful = false;
                throw exc;
            }

            return blnIsSuccessful;
        }

		
		public bool SelectInvoiceItemsSumByInvoice(int vlngFKInvoice,ref DORVAVO.Datasets.Extended.dstxInvoiceItemsSumByInvoice.spxSelectInvoiceItemsSumByInvoiceDataTable rdtInvoiceItemsSum )
		{
			bool blnIsSuccessful = true;
			string strSqlStatement = "";
			string strConnectionString = "";

			try
			{
				clsConnection objConnection = new clsConnection();
				blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection savConnection = new SqlConnection(strConnectionString);
				SqlCommand SavCommand = new SqlCommand();
				SavCommand.CommandType = CommandType.StoredProcedure;
                strSqlStatement = "spxSelectInvoiceItemsSumByInvoice";
				SavCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vlngFKInvoice;
				SavCommand.CommandText = strSqlStatement;

				SavCommand.Connection = savConnection;
				savConnection.Open();
				rdtInvoiceItemsSum.Load(SavCommand.ExecuteReader());
				if (rdtInvoiceItemsSum.Rows.Count == 0)
				{
					blnIsSuccessful = false;
				}
				savConnection.Close();


			}
			catch ( SqlException exc )
			{
				blnIsSuccessful = false;
				throw exc;
			}
			catch ( Exception exc )
			{
				blnIsSuccessful = false;
				throw exc;
			}

			return blnIsSuccessful;


		}

		/// <summary>
		/// Looks up invoices by invoice number. The number is sent as NVarChar with no size given,
		/// so SqlClient sizes the parameter from the string's length. A null argument leaves the
		/// parameter Value as a C# null rather than DBNull.Value. How numbers are matched, for
		/// example whether case matters, follows the procedure and the column's collation.
		/// </summary>
		public bool SelectInvoiceByInvoiceNumber(string strInvoiceNumber,ref DORVAVO.Datasets.Standard.dstInvoice.tblInvoiceDataTable rdtInvoice )
		{
			bool blnIsSuccessful = true;
			string strSqlStatement = "";
			string strConnectionString = "";

			try
			{
				clsConnection objConnection = new clsConnection();
				blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection savConnection = new SqlConnection(strConnectionString);
				SqlCommand SavCommand = new SqlCommand();
				SavCommand.CommandType = CommandType.StoredProcedure;
				strSqlStatement = "spxSelectInvoiceByInvoiceNumber";
				SavCommand.Parameters.Add("@strInvoiceNumber", SqlDbType.NVarChar).Value = strInvoiceNumber;
				SavCommand.CommandText = strSqlStatement;

				SavCommand.Connection = savConnection;
				savConnection.Open();
				rdtInvoice.Load(SavCommand.ExecuteReader());
				if (rdtInvoice.Rows.Count == 0)
				{
					blnIsSuccessful = false;
				}
				savConnection.Close();


			}
			catch ( SqlException exc )
			{
				blnIsSuccessful = false;
				throw exc;
			}
			catch ( Exception exc )
			{
				blnIsSuccessful = false;
				throw exc;
			}

			return blnIsSuccessful;


		}

		/// <summary>
		/// Fills the dashboard view table from spxSelectInvoiceDashboard, which takes no filter.
		/// Each call loads the whole result, so reusing a table that already holds a dashboard adds
		/// to or merges with the old rows instead of replacing them.
		/// </summary>
		public bool SelectInvoiceDashboard(ref DORVAVO.Datasets.Extended.dstxInvoiceDashboard.vwInvoiceDashboardDataTable rdtInvoiceDashboard )
		{
			bool blnIsSuccessful = true;
			string strSqlStatement = "";
			string strConnectionString = "";

			try
			{
				clsConnection objConnection = new clsConnection();
				blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection savConnection = new SqlConnection(strConnectionString);
				SqlCommand SavCommand = new SqlCommand();
				SavCommand.CommandType = CommandType.StoredProcedure;
				strSqlStatement = "spxSelectInvoiceDashboard";
				SavCommand.CommandText = strSqlStatement;

				SavCommand.Connection = savConnection;
				savConnection.Open();
				rdtInvoiceDashboard.Load(SavCommand.ExecuteReader());
				if (rdtInvoiceDashboard.Rows.Count == 0)
				{
					blnIsSuccessful = false;
				}
				savConnection.Close();


			}
			catch ( SqlException exc )
			{
				blnIsSuccessful = false;
				throw exc;
			}
			catch ( Exception exc )
			{
				blnIsSuccessful = false;
				throw exc;
			}

			return blnIsSuccessful;


		}

		/// <summary>
		/// Loads the invoice distribution view from spxSelectInvoiceDistribution, again with no
		/// parameters. It follows the same empty-table-means-false rule as the other selects.
		/// </summary>
		public bool SelectInvoiceDistribution(ref DORVAVO.Datasets.Extended.dstxInvoiceDistribution.vwInvoiceDistributionDataTable rdtInvoiceDistribution )
		{
			bool blnIsSuccessful = true;
			string strSqlStatement = "";
			string strConnectionString = "";

			try
			{
				clsConnection objConnection = new clsConnection();
				blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection savConnection = new SqlConnection(strConnectionString);
				SqlCommand SavCommand = new SqlCommand();
				SavCommand.CommandType = CommandType.StoredProcedure;
				strSqlStatement = "spxSelectInvoiceDistribution";

				SavCommand.CommandText = strSqlStatement;

				SavCommand.Connection = savConnection;
				savConnection.Open();
				rdtInvoiceDistribution.Load(SavCommand.ExecuteReader());
				if (rdtInvoiceDistribution.Rows.Count == 0)
				{
					blnIsSuccessful = false;
				}
				savConnection.Close();


			}
			catch ( SqlException exc )
			{
				blnIsSuccessful = false;
				throw exc;
			}
			catch ( Exception exc )
			{
				blnIsSuccessful = false;
				throw exc;
			}

			return blnIsSuccessful;


		}

        /// <summary>
        /// Counts reprocessed pay records for one company up to an invoice date, filtered by how
        /// reprocessing is charged, through spxSelectInvoiceReprocessedPayRecordCount. It fills the
        /// same typed table as SelectNumberOfPayslipsForFrequencyByCompanyAndInvoicePeriod. A
        /// caller that passes one table instance to both methods gets both results merged in it.
        /// </summary>
        public bool SelectNumberOfReprocessedPayslipsForFrequencyByCompanyAndInvoicePeriodAndReprocessingReason( DateTime vdtmInvoiceDate, int vintFKCompany, ReprocessingChargable vintReprocessingCharge, ref DORVAVO.Datasets.Extended.dstxInvoicePayRecordCount.spxSelectInvoicePayRecordCountDataTable rdtInvoicePayRecordCount)
        {
            bool blnIsSuccessful = true;
            string strSqlStatement = "";
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection savConnection = new SqlConnection(strConnectionString);
                SqlCommand SavCommand = new SqlCommand();
                SavCommand.CommandType = CommandType.StoredProcedure;
                strSqlStatement = "spxSelectInvoiceReprocessedPayRecordCount";
                SavCommand.CommandText = strSqlStatement;
                SavCommand.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintFKCompany;
                // The invoice date goes in as the upper bound @dtmInvoiceDateTo. The procedure
                // decides where the period starts and whether this bound is inclusive.
                // SqlDbType.DateTime cannot hold DateTime.MinValue, so an unset date makes the
                // call throw.
                SavCommand.Parameters.Add("@dtmInvoiceDateTo", SqlDbType.DateTime).Value = vdtmInvoiceDate;
                // The enum is cast explicitly, so the procedure receives the member's underlying
                // number. Renumbering or reordering ReprocessingChargable members changes what is
                // sent without any compile error.
                SavCommand.Parameters.Add("@intReprocessingCharge", SqlDbType.Int).Value = (int)vintReprocessingCharge;

                SavCommand.Connection = savConnection;
                savConnection.Open();
                rdtInvoicePayRecordCount.Load(SavCommand.ExecuteReader());
                if (rdtInvoicePayRecordCount.Rows.Count == 0)
                {
                    blnIsSuccessful = false;
                }
                savConnection.Close();


            }
            catch (SqlException exc)
            {
                blnIsSuccessful = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnIsSuccessful = false;
                throw exc;
            }

            return blnIsSuccessful;
        }


       /// <summary>
       /// Counts nil returns for one company up to the given invoice date through
       /// spxSelectInvoiceNilReturnCount. It sends the same company and date parameters as the pay
       /// record count methods but has no reprocessing filter. The date has the same range limit
       /// described for the reprocessed count.
       /// </summary>
       public bool SelectNumberOfNilReturnsForCompany( DateTime vdtmInvoiceDate, int vintFKCompany, ref DORVAVO.Datasets.Extended.dstxInvoiceNilReturnCount.spxSelectInvoiceNilReturnCountDataTable rdtInvoiceNilReturns)
       {
           bool blnIsSuccessful = true;
           string strSqlStatement = "";
           string strConnectionString = "";

           try
           {
               clsConnection objConnection = new clsConnection();
               blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
               SqlConnection savConnection = new SqlConnection(strConnectionString);
               SqlCommand SavCommand = new SqlCommand();
               SavCommand.CommandType = CommandType.StoredProcedure;
               strSqlStatement = "spxSelectInvoiceNilReturnCount";
               SavCommand.CommandText = strSqlStatement;
               SavCommand.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintFKCompany;
               SavCommand.Parameters.Add("@dtmInvoiceDateTo", SqlDbType.DateTime).Value = vdtmInvoiceDate;

               SavCommand.Connection = savConnection;
               savConnection.Open();
               rdtInvoiceNilReturns.Load(SavCommand.ExecuteReader());
               if (rdtInvoiceNilReturns.Rows.Count == 0)
               {
                   blnIsSuccessful = false;
               }
               savConnection.Close();


           }
           catch (SqlException exc)
           {
               blnIsSuccessful = false;
               throw exc;
           }
           catch (Exception exc)
           {
               blnIsSuccessful = false;
               throw exc;
           }

           return blnIsSuccessful;
       }

        /// <summary>
        /// Counts pay records for one company up to the invoice date through
        /// spxSelectInvoicePayRecordCount. It takes the same two parameters as the nil return count
        /// and fills the table type shared with the reprocessed count.
        /// </summary>
        public bool SelectNumberOfPayslipsForFrequencyByCompanyAndInvoicePeriod(DateTime vdtmInvoiceDate ,int vintFKCompany,ref DORVAVO.Datasets.Extended.dstxInvoicePayRecordCount.spxSelectInvoicePayRecordCountDataTable rdtInvoicePayRecordCount)
		{
			bool blnIsSuccessful = true;
			string strSqlStatement = "";
			string strConnectionString = "";

			try
			{
				clsConnection objConnection = new clsConnection();
				blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection savConnection = new SqlConnection(strConnectionString);
				SqlCommand SavCommand = new SqlCommand();
				SavCommand.CommandType = CommandType.StoredProcedure;
				strSqlStatement = "spxSelectInvoicePayRecordCount";
				SavCommand.CommandText = strSqlStatement;
                SavCommand.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintFKCompany;
                SavCommand.Parameters.Add("@dtmInvoiceDateTo", SqlDbType.DateTime).Value = vdtmInvoiceDate;

				SavCommand.Connection = savConnection;
				savConnection.Open();
				rdtInvoicePayRecordCount.Load(SavCommand.ExecuteReader());
				if (rdtInvoicePayRecordCount.Rows.Count == 0)
				{
					blnIsSuccessful = false;
				}
				savConnection.Close();


			}
			catch ( SqlException exc )
			{
				blnIsSuccessful = false;
				throw exc;
			}
			catch ( Exception exc )
			{
				blnIsSuccessful = false;
				throw exc;
			}

			return blnIsSuccessful;


		}

		/// <summary>
		/// Deletes the items of one invoice that have the given amount type, using
		/// spxDeleteByFKForInvoiceItemByInvoiceAndAmountType. A false return means no rows were
		/// deleted, for instance when the invoice has no items of that type. It is not an error
		/// signal, since errors arrive as exceptions.
		/// </summary>
		public bool DeleteInvoiceItemByFKInvoiceAndAmountType(int vintFK, GalneRen.Generic.Enums.AmountType vintAmountType)
		{
			bool blnIsSuccessful = true;
			string strSqlStatement = "";
			string strConnectionString = "";
			int intNumRows = 0;

			try
			{
				clsConnection objConnection = new clsConnection();
				blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection savConnection = new SqlConnection(strConnectionString);
				SqlCommand SavCommand = new SqlCommand();
				SavCommand.CommandType = CommandType.StoredProcedure;
				strSqlStatement = "spxDeleteByFKForInvoiceItemByInvoiceAndAmountType";
				SavCommand.CommandText = strSqlStatement;
				SavCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				// The enum value is assigned directly as the parameter value, and the parameter is
				// declared as SqlDbType.Int.
				SavCommand.Parameters.Add("@lngenmAmountType", SqlDbType.Int).Value = vintAmountType;

				SavCommand.Connection = savConnection;
				savConnection.Open();
				// ExecuteNonQuery returns the number of affected rows, or -1 when the server
				// reports no count, as under SET NOCOUNT ON. Only 0 is treated as failure, so -1
				// counts as success.
				intNumRows = SavCommand.ExecuteNonQuery();
				if (intNumRows == 0)
				{
					blnIsSuccessful = false;
				}
				savConnection.Close();

			}
			catch ( SqlException exc )
			{

				blnIsSuccessful = false;
				throw exc;
			}
			catch ( Exception exc )
			{

				blnIsSuccessful = false;
				throw exc;
			}

			return blnIsSuccessful;
		}

		/// <summary>
		/// Loads the result of spxSelectInvoicePriceListMostPopular, which takes no parameters. The
		/// procedure alone defines what "most popular" means and how many rows come back.
		/// </summary>
		public bool SelectMostPopularPriceList(ref DORVAVO.Datasets.Extended.dstxInvoicePriceListMostPopular.spxSelectInvoicePriceListMostPopularDataTable rdtInvoicePriceListMostPopular)
		{
			bool blnIsSuccessful = true;
			string strSqlStatement = "";
			string strConnectionString = "";

			try
			{
				clsConnection objConnection = new clsConnection();
				blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection savConnection = new SqlConnection(strConnectionString);
				SqlCommand SavCommand = new SqlCommand();
				SavCommand.CommandType = CommandType.StoredProcedure;
				strSqlStatement = "spxSelectInvoicePriceListMostPopular";
				SavCommand.CommandText = strSqlStatement;

				SavCommand.Connection = savConnection;
				savConnection.Open();
				rdtInvoicePriceListMostPopular.Load(SavCommand.ExecuteReader());
				if (rdtInvoicePriceListMostPopular.Rows.Count == 0)
				{
					blnIsSuccessful = false;
				}
				savConnection.Close();


			}
			catch ( SqlException exc )
			{
				blnIsSuccessful = false;
				throw exc;
			}
			catch ( Exception exc )
			{
				blnIsSuccessful = false;
				throw exc;
			}

			return blnIsSuccessful;


		}

		public bool SelectCompanyPayFrequencyCount( int vintFKCompany,ref DORVAVO.Datasets.Extended.dstxCompanyPayFrequencyCount.spxSelectCompanyPayFrequencyCountDataTable rdtCompanyPayFrequencyCount)
		{
			bool blnIsSuccessful = true;
			string strSqlStatement = "";
			string strConnectionString = "";

			try
			{
				clsConnection objConnection = new clsConnection();
				blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection savConnection = new SqlConnection(strConnectionString);
				SqlCommand SavCommand = new SqlCommand();
				SavCommand.CommandType = CommandType.StoredProcedure;
				strSqlStatement = "spxSelectCompanyPayFrequencyCount";
				SavCommand.CommandText = strSqlStatement;

				SavCommand.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintFKCompany;

				SavCommand.Connection = savConnection;
				savConnection.Open();
				rdtCompanyPayFrequencyCount.Load(SavCommand.ExecuteReader());
				if (rdtCompanyPayFrequencyCount.Rows.Count == 0)
				{
					blnIsSuccessful = false;
				}
				savConnection.Close();


			}
			catch ( SqlException exc )
			{
				blnIsSuccessful = false;
				throw exc;
			}
			catch ( Exception exc )
			{
				blnIsSuccessful = false;
				throw exc;
			}

			return blnIsSuccessful;


		}


		/// <summary>
		/// Loads a single invoice by primary key through spSelect1Invoice. With an empty table
		/// passed in, false means no invoice has that key. Constraint breaches while loading, such
		/// as a null in a non-nullable typed column, surface as non-SQL exceptions from Load. The
		/// general catch below passes those on.
		/// </summary>
		public bool SelectRow(int vintPK,ref DORVAVO.Datasets.Standard.dstInvoice.tblInvoiceDataTable rdtInvoice )
		{
			bool blnIsSuccessful = true;
			string strSqlStatement = "";
			string strConnectionString = "";

			try
			{
				clsConnection objConnection = new clsConnection();
				blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection savConnection = new SqlConnection(strConnectionString);
				SqlCommand SavCommand = new SqlCommand();
				SavCommand.CommandType = CommandType.StoredProcedure;
				strSqlStatement = "spSelect1Invoice";
				SavCommand.CommandText = strSqlStatement;
				
				SavCommand.Parameters.Add("@lngPK",SqlDbType.Int).Value = vintPK;


				SavCommand.Connection = savConnection;
				savConnection.Open();
				rdtInvoice.Load(SavCommand.ExecuteReader());
				if (rdtInvoice.Rows.Count == 0)
				{
					blnIsSuccessful = false;
				}
				savConnection.Close();


			}
			catch ( SqlException exc )
			{
				blnIsSuccessful = false;
				throw exc;
			}
			catch ( Exception exc )
			{
				DataRow [] arrdrs = rdtInvoice.GetErrors();
				blnIsSuccessful = false;
				throw exc;
			}

			return blnIsSuccessful;


		}


		/// <summary>
		/// Loads every invoice returned by spSelectAllInvoice into memory in one read, with no
		/// paging. It returns true as soon as the table holds at least one row afterwards.
		/// </summary>
		public bool SelectRows( ref DORVAVO.Datasets.Standard.dstInvoice.tblInvoiceDataTable rdtInvoice )
		{
			bool blnIsSuccessful = true;
			string strSqlStatement = "";
			string strConnectionString = "";

			try
			{
				clsConnection objConnection = new clsConnection();
				blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection savConnection = new SqlConnection(strConnectionString);
				SqlCommand SavCommand = new SqlCommand();
				SavCommand.CommandType = CommandType.StoredProcedure;
				strSqlStatement = "spSelectAllInvoice";

				SavCommand.CommandText = strSqlStatement;

				SavCommand.Connection = savConnection;
				savConnection.Open();
				rdtInvoice.Load(SavCommand.ExecuteReader());
				if (rdtInvoice.Rows.Count == 0)
				{
					blnIsSuccessful = false;
				}
				savConnection.Close();


			}
			catch ( SqlException exc )
			{
				blnIsSuccessful = false;
				throw exc;
			}
			catch ( Exception exc )
			{
				DataRow [] arrdrs = rdtInvoice.GetErrors();
				blnIsSuccessful = false;
				throw exc;
			}

			return blnIsSuccessful;


		}


		/// <summary>
		/// Deletes one invoice by primary key through spDelete1Invoice. False means no row matched,
		/// for example because the key was already deleted. If the database enforces references to
		/// the invoice with a constraint, a still-referenced invoice makes the delete fail with a
		/// SqlException.
		/// </summary>
		public bool DeleteRow(int vintPK)
		{
			bool blnIsSuccessful = true;
			string strSqlStatement = "";
			string strConnectionString = "";
			int intNumRows = 0;

			try
			{
				clsConnection objConnection = new clsConnection();
				blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection savConnection = new SqlConnection(strConnectionString);
				SqlCommand SavCommand = new SqlCommand();
				SavCommand.CommandType = CommandType.StoredProcedure;
				strSqlStatement = "spDelete1Invoice";
				SavCommand.CommandText = strSqlStatement;
				SavCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

				SavCommand.Connection = savConnection;
				savConnection.Open();
				intNumRows = SavCommand.ExecuteNonQuery();
				if (intNumRows == 0)
				{
					blnIsSuccessful = false;
				}
				savConnection.Close();

			}
			catch ( SqlException exc )
			{

				blnIsSuccessful = false;
				throw exc;
			}
			catch ( Exception exc )
			{

				blnIsSuccessful = false;
				throw exc;
			}

			return blnIsSuccessful;
		}


		/// <summary>
		/// Runs spDeleteAllInvoice, which takes no parameters, on its own connection without a
		/// transaction. It cannot be rolled back together with other calls of this class. It
		/// returns false only when the delete reported zero rows.
		/// </summary>
		public bool DeleteRows()
		{
			bool blnIsSuccessful = true;
			string strSqlStatement = "";
			string strConnectionString = "";
			int intNumRows = 0;

			try
			{
				clsConnection objConnection = new clsConnection();
				blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection savConnection = new SqlConnection(strConnectionString);
				SqlCommand SavCommand = new SqlCommand();
				SavCommand.CommandType = CommandType.StoredProcedure;
				strSqlStatement = "spDeleteAllInvoice";
				SavCommand.CommandText = strSqlStatement;

				SavCommand.Connection = savConnection;
				savConnection.Open();
				intNumRows = SavCommand.ExecuteNonQuery();
				if (intNumRows == 0)
				{
					blnIsSuccessful = false;
				}
				savConnection.Close();

			}
			catch ( SqlException exc )
			{

				blnIsSuccessful = false;
				throw exc;
			}
			catch ( Exception exc )
			{

				blnIsSuccessful = false;
				throw exc;
			}

			return blnIsSuccessful;
		}



		
		/// <summary>
		/// Inserts one invoice row through spInsertInvoice and hands back the new key through
		/// rintPKRowJustInserted. No row count is checked, so the return value reflects only the
		/// connection string lookup, and failures come back as exceptions.
		/// </summary>
		public bool InsertRow(DORVAVO.Datasets.Standard.dstInvoice.tblInvoiceRow vdrInvoice,ref int rintPKRowJustInserted)
		{
			
			bool blnIsSuccessful = true;
			string strSqlStatement = "";
			string strConnectionString = "";
			clsDALInvoiceParameter objdalParameter = new clsDALInvoiceParameter();

			try
			{
				clsConnection objConnection = new clsConnection();
				blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection savConnection = new SqlConnection(strConnectionString);
				SqlCommand SavCommand = new SqlCommand();
				SavCommand.CommandType = CommandType.StoredProcedure;
				strSqlStatement = "spInsertInvoice";
				SavCommand.CommandText = strSqlStatement;
				// SetParameter receives the command by ref and adds parameters built from
				// vdrInvoice, with the Insert operation value passed alongside. The procedure name
				// and these parameters have to agree.
				objdalParameter.SetParameter(ref SavCommand,vdrInvoice,clsEnum.enmSQLOperation.Insert);
				SavCommand.Connection = savConnection;
				savConnection.Open();

				// ExecuteScalar returns the first column of the first row, and the unboxing cast
				// accepts only a boxed int. A null, a DBNull or another numeric type such as
				// decimal makes this line throw. Example: if the procedure selects the int 42,
				// rintPKRowJustInserted becomes 42.
				rintPKRowJustInserted =(int) SavCommand.ExecuteScalar();

				savConnection.Close();

			}
			catch ( SqlException exc )
			{

				blnIsSuccessful = false;
				throw exc;
			}
			catch ( Exception exc )
			{

				blnIsSuccessful = false;
				throw exc;
			}

			return blnIsSuccessful;
	
		}
		
		
		/// <summary>
		/// Transactional form of InsertRow. It never opens, closes or disposes rcnn or rtrn and
		/// never reassigns them. The caller must pass an open connection and a transaction begun on
		/// it, then commit or roll back afterwards. A typical sequence is BeginTransaction,
		/// InsertRow, UpdateRow, then Commit.
		/// </summary>
		public bool InsertRow(DORVAVO.Datasets.Standard.dstInvoice.tblInvoiceRow vdrInvoice,ref int rintPKRowJustInserted,
			ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			
			bool blnIsSuccessful = true;
			string strSqlStatement = "";

			clsDALInvoiceParameter objdalParameter = new clsDALInvoiceParameter();

			try
			{
				SqlCommand SavCommand = new SqlCommand();
				SavCommand.CommandType = CommandType.StoredProcedure;
				strSqlStatement = "spInsertInvoice";
				SavCommand.CommandText = strSqlStatement;
				objdalParameter.SetParameter(ref SavCommand,vdrInvoice,clsEnum.enmSQLOperation.Insert);
				SavCommand.Connection = rcnn;
				// Enlisting the command is required. SqlClient refuses to run a command on a
				// connection with a pending local transaction unless the command's Transaction is
				// that transaction, and throws InvalidOperationException.
				SavCommand.Transaction = rtrn;

				rintPKRowJustInserted =(int) SavCommand.ExecuteScalar();
			}
			catch ( SqlException exc )
			{
				blnIsSuccessful = false;
				throw exc;
			}
			catch ( Exception exc )
			{
				blnIsSuccessful = false;
				throw exc;
			}

			return blnIsSuccessful;
	
		}
		
		
		
		
		
		
		/// <summary>
		/// Updates one invoice through spUpdateInvoice, with parameters built by SetParameter in
		/// Update mode. False means the procedure reported zero affected rows, typically because no
		/// invoice has that key. A count of -1 counts as success.
		/// </summary>
		public bool UpdateRow(DORVAVO.Datasets.Standard.dstInvoice.tblInvoiceRow vdrInvoice)
		{
			bool blnIsSuccessful = true;
			string strSqlStatement = "";
			string strConnectionString = "";
			int intNumRows = 0;
			clsDALInvoiceParameter objdalParameter = new clsDALInvoiceParameter();

			try
			{
				clsConnection objConnection = new clsConnection();
				blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection savConnection = new SqlConnection(strConnectionString);
				SqlCommand SavCommand = new SqlCommand();
				SavCommand.CommandType = CommandType.StoredProcedure;
				strSqlStatement = "spUpdateInvoice";
				SavCommand.CommandText = strSqlStatement;
				objdalParameter.SetParameter(ref SavCommand,vdrInvoice,clsEnum.enmSQLOperation.Update);
				SavCommand.Connection = savConnection;
				savConnection.Open();
				intNumRows = SavCommand.ExecuteNonQuery();
				if (intNumRows == 0)
				{
					blnIsSuccessful = false;
				}
				savConnection.Close();
			}
			catch ( SqlException exc )
			{

				blnIsSuccessful = false;
				throw exc;

			}
			catch ( Exception exc )
			{
				blnIsSuccessful = false;
				throw exc;
			}
			return blnIsSuccessful;	
		}
		
		
		
		
		/// <summary>
		/// Transactional form of UpdateRow, with the same connection and transaction rules as the
		/// transactional InsertRow. A false return leaves the transaction open, so the caller must
		/// decide whether to roll back. Its catches use a bare throw, which keeps the original
		/// stack trace, where the other methods rethrow with throw exc.
		/// </summary>
		public bool UpdateRow(DORVAVO.Datasets.Standard.dstInvoice.tblInvoiceRow vdrInvoice,
			ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnIsSuccessful = true;
			string strSqlStatement = "";
			int intNumRows = 0;	
			clsDALInvoiceParameter objdalParameter = new clsDALInvoiceParameter();

			try
			{
				SqlCommand SavCommand = new SqlCommand();
				SavCommand.CommandType = CommandType.StoredProcedure;
				strSqlStatement = "spUpdateInvoice";
				SavCommand.CommandText = strSqlStatement;
				objdalParameter.SetParameter(ref SavCommand,vdrInvoice,clsEnum.enmSQLOperation.Update);
				SavCommand.Connection = rcnn;
				SavCommand.Transaction = rtrn;
				intNumRows = SavCommand.ExecuteNonQuery();
				if (intNumRows == 0)
				{
					blnIsSuccessful = false;
				}
			}
			catch ( SqlException exc )
			{

				blnIsSuccessful = false;
				throw;

			}
			catch ( Exception exc )
			{
				blnIsSuccessful = false;
				throw;
			}
			return blnIsSuccessful;	
		}

		
		public bool SelectByFKCompany(int vintFK,ref DORVAVO.Datasets.Standard.dstInvoice.tblInvoiceDataTable rdtInvoice )
		{
			bool blnIsSuccessful = true;
			string strSqlStatement = "";
			string strConnectionString = "";

			try
			{
				clsConnection objConnection = new clsConnection();
				blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection savConnection = new SqlConnection(strConnectionString);
				SqlCommand SavCommand = new SqlCommand();
				SavCommand.CommandType = CommandType.StoredProcedure;
				strSqlStatement = "spSelectByFKForInvoiceByCompany";
				SavCommand.CommandText = strSqlStatement;
				SavCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				SavCommand.Connection = savConnection;
				savConnection.Open();
				rdtInvoice.Load(SavCommand.ExecuteReader());
				if (rdtInvoice.Rows.Count == 0)
				{
					blnIsSuccessful = false;
				}
				savConnection.Close();


			}
			catch ( SqlException exc )
			{
				blnIsSuccessful = false;
				throw exc;
			}
			catch ( Exception exc )
			{
				DataRow [] arrdrs = rdtInvoice.GetErrors();
				blnIsSuccessful = false;
				throw exc;
			}

			return blnIsSuccessful;


		}

		/// <summary>
		/// Loads the invoices whose approving user matches the key, using
		/// spSelectByFKForInvoiceByUserApproved. It shares the empty-table-means-false rule and the
		/// merge behaviour of Load.
		/// </summary>
		public bool SelectByFKUserApproved(int vintFK,ref DORVAVO.Datasets.Standard.dstInvoice.tblInvoiceDataTable rdtInvoice )
		{
			bool blnIsSuccessful = true;
			string strSqlStatement = "";
			string strConnectionString = "";

			try
			{
				clsConnection objConnection = new clsConnection();
				blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection savConnection = new SqlConnection(strConnectionString);
				SqlCommand SavCommand = new SqlCommand();
				SavCommand.CommandType = CommandType.StoredProcedure;
				strSqlStatement = "spSelectByFKForInvoiceByUserApproved";
				SavCommand.CommandText = strSqlStatement;
				SavCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				SavCommand.Connection = savConnection;
				savConnection.Open();
				rdtInvoice.Load(SavCommand.ExecuteReader());
				if (rdtInvoice.Rows.Count == 0)
				{
					blnIsSuccessful = false;
				}
				savConnection.Close();


			}
			catch ( SqlException exc )
			{
				blnIsSuccessful = false;
				throw exc;
			}
			catch ( Exception exc )
			{
				DataRow [] arrdrs = rdtInvoice.GetErrors();
				blnIsSuccessful = false;
				throw exc;
			}

			return blnIsSuccessful;


		}

		/// <summary>
		/// Loads the invoices linked to the given sending user through
		/// spSelectByFKForInvoiceByUserSent.
		/// </summary>
		public bool SelectByFKUserSent(int vintFK,ref DORVAVO.Datasets.Standard.dstInvoice.tblInvoiceDataTable rdtInvoice )
		{
			bool blnIsSuccessful = true;
			string strSqlStatement = "";
			string strConnectionString = "";

			try
			{
				clsConnection objConnection = new clsConnection();
				blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection savConnection = new SqlConnection(strConnectionString);
				SqlCommand SavCommand = new SqlCommand();
				SavCommand.CommandType = CommandType.StoredProcedure;
				strSqlStatement = "spSelectByFKForInvoiceByUserSent";
				SavCommand.CommandText = strSqlStatement;
				SavCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				SavCommand.Connection = savConnection;
				savConnection.Open();
				rdtInvoice.Load(SavCommand.ExecuteReader());
				if (rdtInvoice.Rows.Count == 0)
				{
					blnIsSuccessful = false;
				}
				savConnection.Close();


			}
			catch ( SqlException exc )
			{
				blnIsSuccessful = false;
				throw exc;
			}
			catch ( Exception exc )
			{
				DataRow [] arrdrs = rdtInvoice.GetErrors();
				blnIsSuccessful = false;
				throw exc;
			}

			return blnIsSuccessful;


		}

		/// <summary>
		/// Loads the invoices linked to the given cancelling user through
		/// spSelectByFKForInvoiceByUserCancelled. A false return with an empty input table means no
		/// invoice has that user key.
		/// </summary>
		public bool SelectByFKUserCancelled(int vintFK,ref DORVAVO.Datasets.Standard.dstInvoice.tblInvoiceDataTable rdtInvoice )
		{
			bool blnIsSuccessful = true;
			string strSqlStatement = "";
			string strConnectionString = "";

			try
			{
				clsConnection objConnection = new clsConnection();
				blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection savConnection = new SqlConnection(strConnectionString);
				SqlCommand SavCommand = new SqlCommand();
				SavCommand.CommandType = CommandType.StoredProcedure;
				strSqlStatement = "spSelectByFKForInvoiceByUserCancelled";
				SavCommand.CommandText = strSqlStatement;
				SavCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				SavCommand.Connection = savConnection;
				savConnection.Open();
				rdtInvoice.Load(SavCommand.ExecuteReader());
				if (rdtInvoice.Rows.Count == 0)
				{
					blnIsSuccessful = false;
				}
				savConnection.Close();


			}
			catch ( SqlException exc )
			{
				blnIsSuccessful = false;
				throw exc;
			}
			catch ( Exception exc )
			{
				DataRow [] arrdrs = rdtInvoice.GetErrors();
				blnIsSuccessful = false;
				throw exc;
			}

			return blnIsSuccessful;


		}

		/// <summary>
		/// Loads the invoices linked to the paying user key through
		/// spSelectByFKForInvoiceByUserPaid. It is the last of the five foreign-key selects, which
		/// differ only in procedure name.
		/// </summary>
		public bool SelectByFKUserPaid(int vintFK,ref DORVAVO.Datasets.Standard.dstInvoice.tblInvoiceDataTable rdtInvoice )
		{
			bool blnIsSuccessful = true;
			string strSqlStatement = "";
			string strConnectionString = "";

			try
			{
				clsConnection objConnection = new clsConnection();
				blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection savConnection = new SqlConnection(strConnectionString);
				SqlCommand SavCommand = new SqlCommand();
				SavCommand.CommandType = CommandType.StoredProcedure;
				strSqlStatement = "spSelectByFKForInvoiceByUserPaid";
				SavCommand.CommandText = strSqlStatement;
				SavCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				SavCommand.Connection = savConnection;
				savConnection.Open();
				rdtInvoice.Load(SavCommand.ExecuteReader());
				if (rdtInvoice.Rows.Count == 0)
				{
					blnIsSuccessful = false;
				}
				savConnection.Close();


			}
			catch ( SqlException exc )
			{
				blnIsSuccessful = false;
				throw exc;
			}
			catch ( Exception exc )
			{
				DataRow [] arrdrs = rdtInvoice.GetErrors();
				blnIsSuccessful = false;
				throw exc;
			}

			return blnIsSuccessful;


		}


		/// <summary>
		/// Deletes every invoice of one company through spDeleteByFKForInvoiceByCompany on its own
		/// connection. The affected count may cover many rows and is compared only with zero.
		/// Example: 5 deleted gives true, none gives false.
		/// </summary>
		public bool DeleteByFKCompany(int vintFK)
		{
		    bool blnIsSuccessful = true;
			string strSqlStatement = "";
			string strConnectionString = "";
			int intNumRows = 0;

			try
			{
				clsConnection objConnection = new clsConnection();
				blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection savConnection = new SqlConnection(strConnectionString);
				SqlCommand SavCommand = new SqlCommand();
				SavCommand.CommandType = CommandType.StoredProcedure;
                strSqlStatement = "spDeleteByFKForInvoiceByCompany";
				SavCommand.CommandText = strSqlStatement;
				SavCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				SavCommand.Connection = savConnection;
				savConnection.Open();
				intNumRows = SavCommand.ExecuteNonQuery();
				if (intNumRows == 0)
				{
					blnIsSuccessful = false;
				}
				savConnection.Close();

			}
			catch ( SqlException exc )
			{

				blnIsSuccessful = false;
				throw exc;
			}
			catch ( Exception exc )
			{

				blnIsSuccessful = false;
				throw exc;
			}

			return blnIsSuccessful;
		}

		public bool DeleteByFKUserApproved(int vintFK)
		{
		    bool blnIsSuccessful = true;
			string strSqlStatement = "";
			string strConnectionString = "";
			int intNumRows = 0;

			try
			{
				clsConnection objConnection = new clsConnection();
				blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection savConnection = new SqlConnection(strConnectionString);
				SqlCommand SavCommand = new SqlCommand();
				SavCommand.CommandType = CommandType.StoredProcedure;
                strSqlStatement = "spDeleteByFKForInvoiceByUserApproved";
				SavCommand.CommandText = strSqlStatement;
				SavCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				SavCommand.Connection = savConnection;
				savConnection.Open();
				intNumRows = SavCommand.ExecuteNonQuery();
				if (intNumRows == 0)
				{
					blnIsSuccessful = false;
				}
				savConnection.Close();

			}
			catch ( SqlException exc )
			{

				blnIsSuccessful = false;
				throw exc;
			}
			catch ( Exception exc )
			{

				blnIsSuccessful = false;
				throw exc;
			}

			return blnIsSuccessful;
		}

		/// <summary>
		/// Deletes the invoices tied to a sending user key through
		/// spDeleteByFKForInvoiceByUserSent. It runs outside any transaction, so each delete
		/// commits on its own.
		/// </summary>
		public bool DeleteByFKUserSent(int vintFK)
		{
		    bool blnIsSuccessful = true;
			string strSqlStatement = "";
			string strConnectionString = "";
			int intNumRows = 0;

			try
			{
				clsConnection objConnection = new clsConnection();
				blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection savConnection = new SqlConnection(strConnectionString);
				SqlCommand SavCommand = new SqlCommand();
				SavCommand.CommandType = CommandType.StoredProcedure;
                strSqlStatement = "spDeleteByFKForInvoiceByUserSent";
				SavCommand.CommandText = strSqlStatement;
				SavCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				SavCommand.Connection = savConnection;
				savConnection.Open();
				intNumRows = SavCommand.ExecuteNonQuery();
				if (intNumRows == 0)
				{
					blnIsSuccessful = false;
				}
				savConnection.Close();

			}
			catch ( SqlException exc )
			{

				blnIsSuccessful = false;
				throw exc;
			}
			catch ( Exception exc )
			{

				blnIsSuccessful = false;
				throw exc;
			}

			return blnIsSuccessful;
		}

		/// <summary>
		/// Deletes the invoices tied to a cancelling user key. A false return is not an error,
		/// since errors arrive as rethrown exceptions.
		/// </summary>
		public bool DeleteByFKUserCancelled(int vintFK)
		{
		    bool blnIsSuccessful = true;
			string strSqlStatement = "";
			string strConnectionString = "";
			int intNumRows = 0;

			try
			{
				clsConnection objConnection = new clsConnection();
				blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection savConnection = new SqlConnection(strConnectionString);
				SqlCommand SavCommand = new SqlCommand();
				SavCommand.CommandType = CommandType.StoredProcedure;
                strSqlStatement = "spDeleteByFKForInvoiceByUserCancelled";
				SavCommand.CommandText = strSqlStatement;
				SavCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				SavCommand.Connection = savConnection;
				savConnection.Open();
				intNumRows = SavCommand.ExecuteNonQuery();
				if (intNumRows == 0)
				{
					blnIsSuccessful = false;
				}
				savConnection.Close();

			}
			catch ( SqlException exc )
			{

				blnIsSuccessful = false;
				throw exc;
			}
			catch ( Exception exc )
			{

				blnIsSuccessful = false;
				throw exc;
			}

			return blnIsSuccessful;
		}

		/// <summary>
		/// Deletes the invoices tied to a paying user key through spDeleteByFKForInvoiceByUserPaid.
		/// This is the last of the five foreign-key deletes, which differ only in procedure name.
		/// </summary>
		public bool DeleteByFKUserPaid(int vintFK)
		{
		    bool blnIsSuccessful = true;
			string strSqlStatement = "";
			string strConnectionString = "";
			int intNumRows = 0;

			try
			{
				clsConnection objConnection = new clsConnection();
				blnIsSuccessful = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection savConnection = new SqlConnection(strConnectionString);
				SqlCommand SavCommand = new SqlCommand();
				SavCommand.CommandType = CommandType.StoredProcedure;
                strSqlStatement = "spDeleteByFKForInvoiceByUserPaid";
				SavCommand.CommandText = strSqlStatement;
				SavCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				SavCommand.Connection = savConnection;
				savConnection.Open();
				intNumRows = SavCommand.ExecuteNonQuery();
				if (intNumRows == 0)
				{
					blnIsSuccessful = false;
				}
				savConnection.Close();

			}
			catch ( SqlException exc )
			{

				blnIsSuccessful = false;
				throw exc;
			}
			catch ( Exception exc )
			{

				blnIsSuccessful = false;
				throw exc;
			}

			return blnIsSuccessful;
		}
	
	}

	
}
