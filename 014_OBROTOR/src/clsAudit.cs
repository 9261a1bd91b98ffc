/*
 * Sits between callers and clsDALAudit for the Audit table. Each read or delete method creates a
 * fresh clsDALAudit, forwards its arguments and the caller's typed tblAuditDataTable, and returns
 * the DAL's boolean unchanged. Insert and update methods first run clsAuditValidate.ValidateAudit
 * and reach the DAL only when it passes, so a failed validation returns false with no database
 * call and leaves its messages in the caller's list. SaveRow picks update or insert from the row's
 * primary key, and CreateAudit fills a new row with the current time and routes it through
 * SaveRow. Overloads that take a SqlConnection and SqlTransaction hand them straight to the DAL,
 * so the write runs inside the caller's transaction.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX;
using DraleRix.Generic;
using DraleRix;

namespace OBROTOR
{
		/// <summary>
		/// Holds no fields, so an instance carries no state between calls, and CreateAudit can use
		/// a new instance of this class without any setup.
		/// </summary>
		public class clsAudit
		{
				/// <summary>
				/// rdtAudit is passed by ref to the DAL query, which fills it. The matching rule
				/// for vstrChangeDescription belongs to
				/// SelectAuditByFKCompanyWherestrChangeDescriptionEquals, and this layer adds no
				/// checks on the key or the string.
				/// </summary>
				public bool GetAuditByFKCompanyWherestrChangeDescriptionEqualsRows(int vintFK, string vstrChangeDescription, ref dstAudit.tblAuditDataTable rdtAudit)
				{
				//This function gets all the Audit records by FKCompany and strChangeDescription used in a where filter

						bool blnResult = true;
						// A new DAL object is made on each call, so nothing is reused or shared
						// between calls.
						clsDALAudit objDALAudit = new clsDALAudit();

						try
						{
								blnResult = objDALAudit.SelectAuditByFKCompanyWherestrChangeDescriptionEquals(vintFK, vstrChangeDescription, ref rdtAudit);
						}
						catch (System.Data.SqlClient.SqlException err)
						{
								// The throw on the next line leaves the method, so this false
								// never reaches the caller. The caller sees either the exception
								// or the DAL's own result.
								blnResult = false;
								throw (err);
						}
						catch (Exception err)
						{
								blnResult = false;
								throw (err);
						}
						return blnResult;
				}
		/// <summary>
		/// Same shape as the Equals variant, but the string goes to the Startswith DAL query. A
		/// null or empty vstrChangeDescription is forwarded as given.
		/// </summary>
		public bool GetAuditByFKCompanyWherestrChangeDescriptionStartswithRows(int vintFK, string vstrChangeDescription, ref dstAudit.tblAuditDataTable rdtAudit)
				{
				//This function gets all the Audit records by FKCompany and strChangeDescription used in a where filter

						bool blnResult = true;
						clsDALAudit objDALAudit = new clsDALAudit();

						try
						{
								blnResult = objDALAudit.SelectAuditByFKCompanyWherestrChangeDescriptionStartswith(vintFK, vstrChangeDescription, ref rdtAudit);
						}
						catch (System.Data.SqlClient.SqlException err)
						{
								blnResult = false;
								throw (err);
						}
						catch (Exception err)
						{
								blnResult = false;
								throw (err);
						}
						return blnResult;
				}
		/// <summary>
		/// Same shape again, forwarding to the Contains DAL query with no change to the string or
		/// the company key.
		/// </summary>
		public bool GetAuditByFKCompanyWherestrChangeDescriptionContainsRows(int vintFK, string vstrChangeDescription, ref dstAudit.tblAuditDataTable rdtAudit)
				{
				//This function gets all the Audit records by FKCompany and strChangeDescription used in a where filter

						bool blnResult = true;
						clsDALAudit objDALAudit = new clsDALAudit();

						try
						{
								blnResult = objDALAudit.SelectAuditByFKCompanyWherestrChangeDescriptionContains(vintFK, vstrChangeDescription, ref rdtAudit);
						}
						catch (System.Data.SqlClient.SqlException err)
						{
								blnResult = false;
								throw (err);
						}
						catch (Exception err)
						{
								blnResult = false;
								throw (err);
						}
						return blnResult;
				}
		/// <summary>
		/// Forwards to the Endswith DAL query. As with the other string filters, the string is not
		/// trimmed here.
		/// </summary>
		public bool GetAuditByFKCompanyWherestrChangeDescriptionEndswithRows(int vintFK, string vstrChangeDescription, ref dstAudit.tblAuditDataTable rdtAudit)
				{
				//This function gets all the Audit records by FKCompany and strChangeDescription used in a where filter

						bool blnResult = true;
						clsDALAudit objDALAudit = new clsDALAudit();

						try
						{
								blnResult = objDALAudit.SelectAuditByFKCompanyWherestrChangeDescriptionEndswith(vintFK, vstrChangeDescription, ref rdtAudit);
						}
						catch (System.Data.SqlClient.SqlException err)
						{
								blnResult = false;
								throw (err);
						}
						catch (Exception err)
						{
								blnResult = false;
								throw (err);
						}
						return blnResult;
				}
		/// <summary>
		/// vblnProcessing is passed through as the caller supplies it rather than fixed to true
		/// here, so the DAL receives the caller's value.
		/// </summary>
		public bool GetAuditByFKCompanyWhereblnProcessingTrueRows(int vintFK, bool vblnProcessing, ref dstAudit.tblAuditDataTable rdtAudit)
				{
				//This function gets all the Audit records by FKCompany and blnProcessing used in a where filter

						bool blnResult = true;
						clsDALAudit objDALAudit = new clsDALAudit();

						try
						{
								blnResult = objDALAudit.SelectAuditByFKCompanyWhereblnProcessingTrue(vintFK, vblnProcessing, ref rdtAudit);
						}
						catch (System.Data.SqlClient.SqlException err)
						{
								blnResult = false;
								throw (err);
						}
						catch (Exception err)
						{
								blnResult = false;
								throw (err);
						}
						return blnResult;
				}



		/// <summary>
		/// Mirrors the True variant: the caller's vblnProcessing reaches
		/// SelectAuditByFKCompanyWhereblnProcessingFalse unchanged.
		/// </summary>
		public bool GetAuditByFKCompanyWhereblnProcessingFalseRows(int vintFK, bool vblnProcessing, ref dstAudit.tblAuditDataTable rdtAudit)
				{
				//This function gets all the Audit records by FKCompany and blnProcessing used in a where filter

						bool blnResult = true;
						clsDALAudit objDALAudit = new clsDALAudit();

						try
						{
								blnResult = objDALAudit.SelectAuditByFKCompanyWhereblnProcessingFalse(vintFK, vblnProcessing, ref rdtAudit);
						}
						catch (System.Data.SqlClient.SqlException err)
						{
								blnResult = false;
								throw (err);
						}
						catch (Exception err)
						{
								blnResult = false;
								throw (err);
						}
						return blnResult;
				}


		/// <summary>
		/// vdtmDateChanged reaches the DAL with its time-of-day part intact, because this layer
		/// does not truncate it to a date.
		/// </summary>
		public bool GetAuditByFKCompanyWheredtmDateChangedEqualsRows(int vintFK, System.DateTime vdtmDateChanged, ref dstAudit.tblAuditDataTable rdtAudit)
				{
				//This function gets all the Audit records by FKCompany and dtmDateChanged used in a where filter

						bool blnResult = true;
						clsDALAudit objDALAudit = new clsDALAudit();

						try
						{
								blnResult = objDALAudit.SelectAuditByFKCompanyWheredtmDateChangedEquals(vintFK, vdtmDateChanged, ref rdtAudit);
						}
						catch (System.Data.SqlClient.SqlException err)
						{
								blnResult = false;
								throw (err);
						}
						catch (Exception err)
						{
								blnResult = false;
								throw (err);
						}
						return blnResult;
				}
		/// <summary>
		/// This method and the next three differ only in which comparison query of clsDALAudit
		/// receives the company key and the date.
		/// </summary>
		public bool GetAuditByFKCompanyWheredtmDateChangedGreaterthanRows(int vintFK, System.DateTime vdtmDateChanged, ref dstAudit.tblAuditDataTable rdtAudit)
				{
				//This function gets all the Audit records by FKCompany and dtmDateChanged used in a where filter

						bool blnResult = true;
						clsDALAudit objDALAudit = new clsDALAudit();

						try
						{
								blnResult = objDALAudit.SelectAuditByFKCompanyWheredtmDateChangedGreaterthan(vintFK, vdtmDateChanged, ref rdtAudit);
						}
						catch (System.Data.SqlClient.SqlException err)
						{
								blnResult = false;
								throw (err);
						}
						catch (Exception err)
						{
								blnResult = false;
								throw (err);
						}
						return blnResult;
				}
		public bool GetAuditByFKCompanyWheredtmDateChangedGreaterthanorequaltoRows(int vintFK, System.DateTime vdtmDateChanged, ref dstAudit.tblAuditDataTable rdtAudit)
				{
				//This function gets all the Audit records by FKCompany and dtmDateChanged used in a where filter

						bool blnResult = true;
						clsDALAudit objDALAudit = new clsDALAudit();

						try
						{
								blnResult = objDALAudit.SelectAuditByFKCompanyWheredtmDateChangedGreaterthanorequalto(vintFK, vdtmDateChanged, ref rdtAudit);
						}
						catch (System.Data.SqlClient.SqlException err)
						{
								blnResult = false;
								throw (err);
						}
						catch (Exception err)
						{
								blnResult = false;
								throw (err);
						}
						return blnResult;
				}
		public bool GetAuditByFKCompanyWheredtmDateChangedLessthanRows(int vintFK, System.DateTime vdtmDateChanged, ref dstAudit.tblAuditDataTable rdtAudit)
				{
				//This function gets all the Audit records by FKCompany and dtmDateChanged used in a where filter

						bool blnResult = true;
						clsDALAudit objDALAudit = new clsDALAudit();

						try
						{
								blnResult = objDALAudit.SelectAuditByFKCompanyWheredtmDateChangedLessthan(vintFK, vdtmDateChanged, ref rdtAudit);
						}
						catch (System.Data.SqlClient.SqlException err)
						{
								blnResult = false;
								throw (err);
						}
						catch (Exception err)
						{
								blnResult = false;
								throw (err);
						}
						return blnResult;
				}
		public bool GetAuditByFKCompanyWheredtmDateChangedLessthanorequaltoRows(int vintFK, System.DateTime vdtmDateChanged, ref dstAudit.tblAuditDataTable rdtAudit)
				{
				//This function gets all the Audit records by FKCompany and dtmDateChanged used in a where filter

						bool blnResult = true;
						clsDALAudit objDALAudit = new clsDALAudit();

						try
						{
								blnResult = objDALAudit.SelectAuditByFKCompanyWheredtmDateChangedLessthanorequalto(vintFK, vdtmDateChanged, ref rdtAudit);
						}
						catch (System.Data.SqlClient.SqlException err)
						{
								blnResult = false;
								throw (err);
						}
						catch (Exception err)
						{
								blnResult = false;
								throw (err);
						}
						return blnResult;
				}
		/// <summary>
		/// From and To go to the DAL in that order, and their order is not checked here. A From
		/// later than To is passed on as is.
		/// </summary>
		public bool GetAuditByFKCompanyWheredtmDateChangedBetweenRows(int vintFK, System.DateTime vdtmDateChangedFrom, System.DateTime vdtmDateChangedTo, ref dstAudit.tblAuditDataTable rdtAudit)
				{
				//This function gets all the Audit records by FKCompany and dtmDateChanged used in a where filter

						bool blnResult = true;
						clsDALAudit objDALAudit = new clsDALAudit();

						try
						{
								blnResult = objDALAudit.SelectAuditByFKCompanyWheredtmDateChangedBetween(vintFK, vdtmDateChangedFrom, vdtmDateChangedTo, ref rdtAudit);
						}
						catch (System.Data.SqlClient.SqlException err)
						{
								blnResult = false;
								throw (err);
						}
						catch (Exception err)
						{
								blnResult = false;
								throw (err);
						}
						return blnResult;
				}
		/// <summary>
		/// Unlike the blnProcessing methods above, it passes no company key or flag value, so the
		/// DAL query alone decides which rows fill rdtAudit.
		/// </summary>
		public bool GetAuditWhereblnProcessingTrueRows(ref dstAudit.tblAuditDataTable rdtAudit)
				{
				bool blnResult = true;

				clsDALAudit objDALAudit = new clsDALAudit();

				try
				{
						blnResult = objDALAudit.SelectAuditWhereblnProcessingTrue(ref rdtAudit);
				}
				catch(System.Data.SqlClient.SqlException err)
				{
						blnResult = false;
						throw(err);
				}
				catch(Exception err)
				{
						blnResult = false;
						throw(err);
				}
				return blnResult;
		}
		/// <summary>
		/// Builds one new Audit row for a change and saves it through SaveRow, which validates it
		/// before any database write. The result is SaveRow's boolean.
		/// </summary>
		public bool CreateAudit(int vintPKEmployee, int vintPKCompany, string vstrChangeDescription, string vstrOldValue, string vstrNewValue, Boolean vblnProcessing, ref clsMessage robjMessage)
		{
				bool blnResult = true;

				clsAudit objClsAudit = new clsAudit();
				// The row is created from this table's schema but never added to it. The table
				// exists only to supply NewRow.
				dstAudit.tblAuditDataTable dtAudit = new dstAudit.tblAuditDataTable();
				dstAudit.tblAuditRow drAudit;
				int intPK = 0;
				List<clsBLLMessage> errors = new List<clsBLLMessage>();



				try
				{
						// NewRow returns a plain DataRow, so the cast is needed to reach the typed
						// column properties set below.
						drAudit = (dstAudit.tblAuditRow)dtAudit.NewRow();

						drAudit.lngFKCompany = vintPKCompany;
						drAudit.lngFKEmployee = vintPKEmployee;
						drAudit.strChangeDescription = vstrChangeDescription;
						// The date and time fields each read DateTime.Now separately, in local
						// time. The two reads can differ by the time between them; across midnight
						// they could fall on different days.
						drAudit.dtmDateChanged = DateTime.Now;
						drAudit.dtmTimeChanged = DateTime.Now;
						drAudit.strOldValue = vstrOldValue;
						drAudit.strNewValue = vstrNewValue;
						drAudit.blnProcessing = vblnProcessing;
						
						// SaveRow chooses between InsertRow and UpdateRow by lngPKAudit. When a
						// row is inserted, the new key lands in intPK.
						blnResult = objClsAudit.SaveRow(drAudit, ref intPK, ref errors);
				}
				catch (System.Data.SqlClient.SqlException err)
				{
						blnResult = false;
						throw (err);
				}
				catch (Exception err)
				{
						blnResult = false;
						throw (err);
				}
				return blnResult;
		}
		/// <summary>
		/// The DAL's SelectRow fills rdtAudit for key vintPK, and its boolean is returned as is.
		/// </summary>
		public bool GetAuditRow(int vintPK, ref dstAudit.tblAuditDataTable rdtAudit)
				{
				//This function gets the Audit row by primary key

						bool blnResult = true;
						clsDALAudit objDALAudit = new clsDALAudit();

						try
						{
								blnResult = objDALAudit.SelectRow(vintPK, ref rdtAudit);
						}
						catch (System.Data.SqlClient.SqlException err)
						{
								blnResult = false;
								throw (err);
						}
						catch (Exception err)
						{
								blnResult = false;
								throw (err);
						}
						return blnResult;
				}


		/// <summary>
		/// No filter is passed, so the DAL's SelectRows decides the full set of rows loaded into
		/// rdtAudit.
		/// </summary>
		public bool GetAuditRows(ref dstAudit.tblAuditDataTable rdtAudit)
				{
				//This function gets all the Audit records


						bool blnResult = true;
						clsDALAudit objDALAudit = new clsDALAudit();

						try
						{
								blnResult = objDALAudit.SelectRows(ref rdtAudit);
						}
						catch (System.Data.SqlClient.SqlException err)
						{
								blnResult = false;
								throw (err);
						}
						catch (Exception err)
						{
								blnResult = false;
								throw (err);
						}
						return blnResult;
				}
		/// <summary>
		/// Removes the row with key vintPK through the DAL. The key is not checked here, so zero or
		/// a negative value is forwarded unchanged.
		/// </summary>
		public bool DeleteAuditRow(int vintPK)
				{
				//This function deletes the Audit row

						bool blnResult = true;
						clsDALAudit objDALAudit = new clsDALAudit();

						try
						{
								blnResult = objDALAudit.DeleteRow(vintPK);
						}
						catch (System.Data.SqlClient.SqlException err)
						{
								blnResult = false;
								throw (err);
						}
						catch (Exception err)
						{
								blnResult = false;
								throw (err);
						}
						return blnResult;
				}


		/// <summary>
		/// Takes no argument, so nothing in this layer narrows what DeleteRows removes.
		/// </summary>
		public bool DeleteAuditRows()
				{
				//This function deletes all the Audit rows

						bool blnResult = true;
						clsDALAudit objDALAudit = new clsDALAudit();

						try
						{
								blnResult = objDALAudit.DeleteRows();
						}
						catch (System.Data.SqlClient.SqlException err)
						{
								blnResult = false;
								throw (err);
						}
						catch (Exception err)
						{
								blnResult = false;
								throw (err);
						}
						return blnResult;
				}
		/// <summary>
		/// Validation runs first and adds its messages to rlsBLLMessage. Only a passing row reaches
		/// the DAL insert, which sets rintPKRowJustInserted; on failure that argument keeps the
		/// caller's value.
		/// </summary>
		public bool InsertRow(dstAudit.tblAuditRow vdrAudit, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
				{
				//This function inserts a new row

						bool blnResult = true;
						clsDALAudit objDALAudit = new clsDALAudit();
						clsAuditValidate objAuditValidate = new clsAuditValidate();
						
						try
						{
								if(objAuditValidate.ValidateAudit(vdrAudit, ref rlsBLLMessage))
								{
										blnResult = objDALAudit.InsertRow(vdrAudit, ref rintPKRowJustInserted);
								}
								else
								{
										
										// A failed validation is reported only through this false
										// and the messages in the list. No exception is thrown for
										// it.
										blnResult = false;
								}
						}
						catch (System.Data.SqlClient.SqlException err)
						{
								blnResult = false;
								throw (err);
						}
						catch (Exception err)
						{
								blnResult = false;
								throw (err);
						}
						return blnResult;
				}
		/// <summary>
		/// The connection and transaction go by ref to the DAL and are not committed or rolled back
		/// here, so the caller decides the transaction's outcome.
		/// </summary>
		public bool InsertRow(dstAudit.tblAuditRow vdrAudit, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
				{
				//This function inserts a new row

						bool blnResult = true;
						clsDALAudit objDALAudit = new clsDALAudit();
						clsAuditValidate objAuditValidate = new clsAuditValidate();
						
						try
						{
								if(objAuditValidate.ValidateAudit(vdrAudit, ref rlsBLLMessage))
								{
										blnResult = objDALAudit.InsertRow(vdrAudit, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
								}
								else
								{
										blnResult = false;
								}
						}
						catch (System.Data.SqlClient.SqlException err)
						{
								blnResult = false;
								throw (err);
						}
						catch (Exception err)
						{
								blnResult = false;
								throw (err);
						}
						return blnResult;
				}
		/// <summary>
		/// Validates, then updates. The DAL's UpdateRow receives only the row, so the row's own
		/// data must identify which record it changes.
		/// </summary>
		public bool UpdateRow(dstAudit.tblAuditRow vdrAudit, ref List<clsBLLMessage> rlsBLLMessage)
				{
				//This function updates the existing row

						bool blnResult = true;
						clsDALAudit objDALAudit = new clsDALAudit();
						clsAuditValidate objAuditValidate = new clsAuditValidate();
						

						try
						{
								if(objAuditValidate.ValidateAudit(vdrAudit, ref rlsBLLMessage))
								{
										blnResult = objDALAudit.UpdateRow(vdrAudit);
								}
								else
								{
										blnResult = false;
								}
						}
						catch (System.Data.SqlClient.SqlException err)
						{
								blnResult = false;
								throw (err);
						}
						catch (Exception err)
						{
								blnResult = false;
								throw (err);
						}
						return blnResult;
				}
		/// <summary>
		/// Same as the overload above, but the update runs on the caller's connection and
		/// transaction, which this method leaves open.
		/// </summary>
		public bool UpdateRow(dstAudit.tblAuditRow vdrAudit, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
				{
				//This function updates the existing row

						bool blnResult = true;
						clsDALAudit objDALAudit = new clsDALAudit();
						clsAuditValidate objAuditValidate = new clsAuditValidate();
						

						try
						{
								if(objAuditValidate.ValidateAudit(vdrAudit, ref rlsBLLMessage))
								{
										blnResult = objDALAudit.UpdateRow(vdrAudit, ref rcnn, ref rtrn);
								}
								else
								{
										blnResult = false;
								}
						}
						catch (System.Data.SqlClient.SqlException err)
						{
								blnResult = false;
								throw (err);
						}
						catch (Exception err)
						{
								blnResult = false;
								throw (err);
						}
						return blnResult;
				}
		/// <summary>
		/// Routes by key. A row with lngPKAudit 57 goes to UpdateRow, while 0 or any negative value
		/// goes to InsertRow, which may set rintPKRowJustInserted. On the update path that argument
		/// is untouched.
		/// </summary>
		public bool SaveRow(dstAudit.tblAuditRow vdrAudit, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
				{
				bool blnResult = true;

				try
				{
						if (vdrAudit.lngPKAudit > 0)
						{
								blnResult = UpdateRow(vdrAudit, ref rlsBLLMessage);
						}
						else
						{
								blnResult = InsertRow(vdrAudit, ref rintPKRowJustInserted, ref rlsBLLMessage);
						}
				}
				catch(System.Data.SqlClient.SqlException err)
				{
						blnResult = false;
						throw(err);
				}
				catch(Exception err)
				{
						blnResult = false;
						throw(err);
				}
				return blnResult;
		}
		/// <summary>
		/// Same routing as the overload above, but both branches pass the caller's connection and
		/// transaction on, so inserts and updates share one transaction.
		/// </summary>
		public bool SaveRow(dstAudit.tblAuditRow vdrAudit, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
				{
				bool blnResult = true;

				try
				{
						if (vdrAudit.lngPKAudit > 0)
						{
								blnResult = UpdateRow(vdrAudit, ref rlsBLLMessage, ref rcnn, ref rtrn);
						}
						else
						{
								blnResult = InsertRow(vdrAudit, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
						}
				}
				catch(System.Data.SqlClient.SqlException err)
				{
						blnResult = false;
						throw(err);
				}
				catch(Exception err)
				{
						blnResult = false;
						throw(err);
				}
				return blnResult;
		}
		/// <summary>
		/// Loads every Audit row whose FKCompany matches vintFK into rdtAudit, as decided by the
		/// DAL's SelectByFKCompany.
		/// </summary>
		public bool GetRowsByFKCompany(int vintFK, ref dstAudit.tblAuditDataTable rdtAudit)
				{
				//This function gets all the Audit data rows by the foreign key of FKCompany

						bool blnResult = true;
						clsDALAudit objDALAudit = new clsDALAudit();

						try
						{
								blnResult = objDALAudit.SelectByFKCompany(vintFK, ref rdtAudit);
						}
						catch (System.Data.SqlClient.SqlException err)
						{
								blnResult = false;
								throw (err);
						}
						catch (Exception err)
						{
								blnResult = false;
								throw (err);
						}
						return blnResult;
				}
		/// <summary>
		/// Same as GetRowsByFKCompany, keyed on FKEmployee instead.
		/// </summary>
		public bool GetRowsByFKEmployee(int vintFK, ref dstAudit.tblAuditDataTable rdtAudit)
				{
				//This function gets all the Audit data rows by the foreign key of FKEmployee

						bool blnResult = true;
						clsDALAudit objDALAudit = new clsDALAudit();

						try
						{
								blnResult = objDALAudit.SelectByFKEmployee(vintFK, ref rdtAudit);
						}
						catch (System.Data.SqlClient.SqlException err)
						{
								blnResult = false;
								throw (err);
						}
						catch (Exception err)
						{
								blnResult = false;
								throw (err);
						}
						return blnResult;
				}
		/// <summary>
		/// Deletes by company key through the DAL. Passing a key with no Audit rows still returns
		/// whatever boolean the DAL gives.
		/// </summary>
		public bool DeleteRowsByFKCompany(int vintFK)
				{
				//This function deletes all the Audit data rows by the foreign key of FKCompany

						bool blnResult = true;
						clsDALAudit objDALAudit = new clsDALAudit();

						try
						{
								blnResult = objDALAudit.DeleteByFKCompany(vintFK);
						}
						catch (System.Data.SqlClient.SqlException err)
						{
								blnResult = false;
								throw (err);
						}
						catch (Exception err)
						{
								blnResult = false;
								throw (err);
						}
						return blnResult;
				}
		/// <summary>
		/// Deletes by employee key through the DAL, following the same pattern as
		/// DeleteRowsByFKCompany.
		/// </summary>
		public bool DeleteRowsByFKEmployee(int vintFK)
				{
				//This function deletes all the Audit data rows by the foreign key of FKEmployee

						bool blnResult = true;
						clsDALAudit objDALAudit = new clsDALAudit();

						try
						{
								blnResult = objDALAudit.DeleteByFKEmployee(vintFK);
						}
						catch (System.Data.SqlClient.SqlException err)
						{
								blnResult = false;
								throw (err);
						}
						catch (Exception err)
						{
								blnResult = false;
								throw (err);
						}
						return blnResult;
				}
		}
}
