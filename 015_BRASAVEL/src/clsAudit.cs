/*
 * Passes audit-record requests from callers to clsDALAudit, with one method for each data-layer
 * query, delete, insert or update. Every method builds its own clsDALAudit, plus a
 * clsAuditValidate where it validates, so the class keeps no state between calls and needs no set
 * call order. Results come back through ref data tables or a ref key. The bool return is whatever
 * the data layer or the validator reported. The insert and update overloads run ValidateAudit
 * first, SaveRow picks insert or update from the row's key, and CreateAudit builds a new row from
 * plain values and sends it through SaveRow.
 */
using System;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System.Collections.Generic;
using System.Windows.Forms;
using GalneRen.Generic;


namespace BRASAVEL
{
	/// <summary>
	/// Holds no fields, so one instance can serve any number of calls, and CreateAudit makes a
	/// fresh one for its own save.
	/// </summary>
	public class clsAudit
	{
	#region GetAuditRow Methods

		/// <summary>
		/// Loads the row keyed by vintPK into rdtAudit through clsDALAudit.SelectRow, and the bool
		/// comes straight from that call. What happens to rows already in rdtAudit, or when no row
		/// matches, is decided in the data layer.
		/// </summary>
		public bool GetAuditRow(int vintPK, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnPass = true;

			clsDALAudit objDALAudit = new clsDALAudit();

			try {
				blnPass = objDALAudit.SelectRow(vintPK, ref rdtAudit);
				
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}
	
			return blnPass;
		}

	#endregion

	#region GetAuditRows Methods

		/// <summary>
		/// Like GetAuditRow but with no key, so SelectRows gets no filter from this layer and alone
		/// decides which rows fill rdtAudit.
		/// </summary>
		public bool GetAuditRows(ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnPass = true;
			clsDALAudit objDALAudit = new clsDALAudit();

			try {
				blnPass = objDALAudit.SelectRows(ref rdtAudit);
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}
			
			return blnPass;
		}

	#endregion

	#region DeleteAuditRow Methods

		/// <summary>
		/// Deletes by key through DeleteRow and returns its result unchanged; no validation or
		/// existence check happens here.
		/// </summary>
		public bool DeleteAuditRow(int vintPK)
		{
			bool blnPass = true;

			clsDALAudit objDALAudit = new clsDALAudit();

			try {
				blnPass = objDALAudit.DeleteRow(vintPK);
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}
			
			return blnPass;
		}

	#endregion

	#region DeleteAuditRows Methods

		/// <summary>
		/// Takes no key and passes none to DeleteRows, so any narrowing of what is removed lives in
		/// the data layer.
		/// </summary>
		public bool DeleteAuditRows()
		{
			bool blnPass = true;
			clsDALAudit objDALAudit = new clsDALAudit();

			try {
				blnPass = objDALAudit.DeleteRows();
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}
			
			return blnPass;
		}

	#endregion

	#region Insert Methods

		/// <summary>
		/// Validates before writing. If ValidateAudit returns false, this returns false without
		/// calling the data layer, and rintPKRowJustInserted keeps whatever value the caller set.
		/// On a valid row the DAL InsertRow receives rintPKRowJustInserted by ref.
		/// </summary>
		public bool InsertRow(
						dstAudit.tblAuditRow vdrAudit
						, ref int rintPKRowJustInserted
						, ref List<clsBLLMessage> rlsBLLMessage
						)
		{
			bool blnPass = true;
			clsDALAudit objDALAudit = new clsDALAudit();
			clsAuditValidate objAuditValidate = new clsAuditValidate();

			try {
				// rlsBLLMessage goes to the validator by ref, so anything it records there is
				// visible to the caller even when false is returned.
				if (objAuditValidate.ValidateAudit(vdrAudit, ref rlsBLLMessage)){ 
					blnPass = objDALAudit.InsertRow(vdrAudit, ref rintPKRowJustInserted);
				} else {
					blnPass = false;
				}
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}
			
			return blnPass;
		}

		/// <summary>
		/// Same validate-then-insert flow as the overload above, but the insert runs on the
		/// caller's rcnn and rtrn. Nothing here commits, rolls back or closes them, so the caller
		/// must finish the transaction. A failed validation returns false before the connection is
		/// used.
		/// </summary>
		public bool InsertRow(
						dstAudit.tblAuditRow vdrAudit
						, ref int rintPKRowJustInserted
						, ref List<clsBLLMessage> rlsBLLMessage
						, ref SqlConnection rcnn
						, ref SqlTransaction rtrn
						)
		{
			bool blnPass = true;

			clsDALAudit objDALAudit = new clsDALAudit();

			clsAuditValidate objAuditValidate = new clsAuditValidate();
			
			try {
				if (objAuditValidate.ValidateAudit(vdrAudit, ref rlsBLLMessage)){ 
					blnPass = objDALAudit.InsertRow(vdrAudit, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				} else {
					blnPass = false;
				}
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}
			
			return blnPass;
		}

	#endregion

	#region Update Methods

		/// <summary>
		/// Validate-then-update without a caller transaction; the DAL UpdateRow is given only the
		/// row itself.
		/// </summary>
		public bool UpdateRow
					(dstAudit.tblAuditRow vdrAudit
					, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnPass = true;
			clsDALAudit objDALAudit = new clsDALAudit();
			clsAuditValidate objAuditValidate = new clsAuditValidate();

			try {
				if (objAuditValidate.ValidateAudit(vdrAudit, ref rlsBLLMessage)){ 
					blnPass = objDALAudit.UpdateRow(vdrAudit);
				} else {
					blnPass = false;
				}
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}
			
			return blnPass;
		}
		/// <summary>
		/// Transactional form of UpdateRow: validation runs first, and only a valid row is written
		/// on rcnn under rtrn, which stay owned by the caller.
		/// </summary>
		public bool UpdateRow(dstAudit.tblAuditRow vdrAudit, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnPass = true;

			clsDALAudit objDALAudit = new clsDALAudit();

			clsAuditValidate objAuditValidate = new clsAuditValidate();
			
			try {
				if (objAuditValidate.ValidateAudit(vdrAudit, ref rlsBLLMessage))
				{ 
					blnPass = objDALAudit.UpdateRow(vdrAudit, ref rcnn, ref rtrn);
				} else {
					blnPass = false;
				}
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}
			
			return blnPass;
		}

	#endregion

		/// <summary>
		/// Chooses insert or update from lngPKAudit. A key of 42 sends the row to UpdateRow, while
		/// 0 or any negative value sends it to InsertRow along with rintPKRowJustInserted by ref.
		/// Unlike InsertRow and UpdateRow above, no ValidateAudit call is made, so the row reaches
		/// the data layer as given.
		/// </summary>
		public bool SaveRow(dstAudit.tblAuditRow vdrAudit,
							ref int rintPKRowJustInserted,
							ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnPass = true;
			clsDALAudit objDALAudit = new clsDALAudit();

			try {
				// Only strictly positive keys count as existing rows; on the update path
				// rintPKRowJustInserted is left as the caller set it.
				if (vdrAudit.lngPKAudit > 0)
				{
					blnPass = objDALAudit.UpdateRow(vdrAudit);
				}
				else
				{
					blnPass = objDALAudit.InsertRow(vdrAudit, ref rintPKRowJustInserted);
				}
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}
			
			return blnPass;
		}

		/// <summary>
		/// Same branch rule as the SaveRow above, but both paths run on the caller's connection and
		/// transaction, so saves from several calls can share one transaction.
		/// </summary>
		public bool SaveRow(dstAudit.tblAuditRow vdrAudit,
							ref int rintPKRowJustInserted,
							ref List<clsBLLMessage> rlsBLLMessage,
							ref SqlConnection rcnn,
							ref SqlTransaction rtrn)
		{
			bool blnPass = true;
			clsDALAudit objDALAudit = new clsDALAudit();

			try {
				if (vdrAudit.lngPKAudit > 0)
				{
					blnPass = objDALAudit.UpdateRow(vdrAudit, ref rcnn, ref rtrn);
				}
				else
				{
					blnPass = objDALAudit.InsertRow(vdrAudit, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}
			
			return blnPass;
		}
		
		/// <summary>
		/// Fills rdtAudit through SelectByFKCompany using vintFK; the FKEmployee method below has
		/// the same shape with SelectByFKEmployee.
		/// </summary>
		public bool GetRowsByFKCompany(int vintFK, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnPass = true;

			clsDALAudit objDALAudit = new clsDALAudit();

			try {
				blnPass = objDALAudit.SelectByFKCompany(vintFK, ref rdtAudit);
				
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}
	
			return blnPass;
		}

		public bool GetRowsByFKEmployee(int vintFK, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnPass = true;

			clsDALAudit objDALAudit = new clsDALAudit();

			try {
				blnPass = objDALAudit.SelectByFKEmployee(vintFK, ref rdtAudit);
				
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}
	
			return blnPass;
		}

		/// <summary>
		/// Deletes by the FKCompany key. As with the other deletes, the bool is the data layer's
		/// own result and no validation runs first.
		/// </summary>
		public bool DeleteRowsByFKCompany(int vintFK)
		{
			bool blnPass = true;

			clsDALAudit objDALAudit = new clsDALAudit();

			try {
				blnPass = objDALAudit.DeleteByFKCompany(vintFK);
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}
			
			return blnPass;
		}

		public bool DeleteRowsByFKEmployee(int vintFK)
		{
			bool blnPass = true;

			clsDALAudit objDALAudit = new clsDALAudit();

			try {
				blnPass = objDALAudit.DeleteByFKEmployee(vintFK);
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}
			
			return blnPass;
		}

		/// <summary>
		/// This method and the next three differ only in which
		/// SelectAuditByFKCompanyWherestrChangeDescription query they call. vstrChangeDescription
		/// is passed through unchanged, so any trimming, escaping or wildcard handling for the
		/// equals, starts-with, contains and ends-with matches happens in the data layer.
		/// </summary>
		public bool GetAuditByFKCompanyWherestrChangeDescriptionEqualsRows(int vintFK, string vstrChangeDescription, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnPass = true;

			clsDALAudit objDALAudit = new clsDALAudit();

			try {
				blnPass = objDALAudit.SelectAuditByFKCompanyWherestrChangeDescriptionEquals(vintFK, vstrChangeDescription, ref rdtAudit);
				
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}
	
			return blnPass;
		}

		public bool GetAuditByFKCompanyWherestrChangeDescriptionStartswithRows(int vintFK, string vstrChangeDescription, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnPass = true;

			clsDALAudit objDALAudit = new clsDALAudit();

			try {
				blnPass = objDALAudit.SelectAuditByFKCompanyWherestrChangeDescriptionStartswith(vintFK, vstrChangeDescription, ref rdtAudit);
				
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}
	
			return blnPass;
		}

		public bool GetAuditByFKCompanyWherestrChangeDescriptionContainsRows(int vintFK, string vstrChangeDescription, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnPass = true;

			clsDALAudit objDALAudit = new clsDALAudit();

			try {
				blnPass = objDALAudit.SelectAuditByFKCompanyWherestrChangeDescriptionContains(vintFK, vstrChangeDescription, ref rdtAudit);
				
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}
	
			return blnPass;
		}

		public bool GetAuditByFKCompanyWherestrChangeDescriptionEndswithRows(int vintFK, string vstrChangeDescription, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnPass = true;

			clsDALAudit objDALAudit = new clsDALAudit();

			try {
				blnPass = objDALAudit.SelectAuditByFKCompanyWherestrChangeDescriptionEndswith(vintFK, vstrChangeDescription, ref rdtAudit);
				
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}
	
			return blnPass;
		}

		/// <summary>
		/// vblnProcessing is forwarded even though the method name fixes true; the called query
		/// decides whether the argument or its own condition governs the filter.
		/// </summary>
		public bool GetAuditByFKCompanyWhereblnProcessingTrueRows(int vintFK, bool vblnProcessing, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnPass = true;

			clsDALAudit objDALAudit = new clsDALAudit();

			try {
				blnPass = objDALAudit.SelectAuditByFKCompanyWhereblnProcessingTrue(vintFK, vblnProcessing, ref rdtAudit);
				
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}
	
			return blnPass;
		}

		/// <summary>
		/// Same pass-through as the True variant, calling
		/// SelectAuditByFKCompanyWhereblnProcessingFalse with the same three arguments.
		/// </summary>
		public bool GetAuditByFKCompanyWhereblnProcessingFalseRows(int vintFK, bool vblnProcessing, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnPass = true;

			clsDALAudit objDALAudit = new clsDALAudit();

			try {
				blnPass = objDALAudit.SelectAuditByFKCompanyWhereblnProcessingFalse(vintFK, vblnProcessing, ref rdtAudit);
				
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}
	
			return blnPass;
		}

		/// <summary>
		/// This and the four single-date methods after it pass vdtmDateChanged unchanged, including
		/// its time part. Whether the comparison uses the date alone or the full value is set by
		/// the matching DAL query.
		/// </summary>
		public bool GetAuditByFKCompanyWheredtmDateChangedEqualsRows(int vintFK, DateTime vdtmDateChanged, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnPass = true;

			clsDALAudit objDALAudit = new clsDALAudit();

			try {
				blnPass = objDALAudit.SelectAuditByFKCompanyWheredtmDateChangedEquals(vintFK, vdtmDateChanged, ref rdtAudit);
				
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}
	
			return blnPass;
		}

		public bool GetAuditByFKCompanyWheredtmDateChangedGreaterthanRows(int vintFK, DateTime vdtmDateChanged, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnPass = true;

			clsDALAudit objDALAudit = new clsDALAudit();

			try {
				blnPass = objDALAudit.SelectAuditByFKCompanyWheredtmDateChangedGreaterthan(vintFK, vdtmDateChanged, ref rdtAudit);
				
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}
	
			return blnPass;
		}

		public bool GetAuditByFKCompanyWheredtmDateChangedGreaterthanorequaltoRows(int vintFK, DateTime vdtmDateChanged, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnPass = true;

			clsDALAudit objDALAudit = new clsDALAudit();

			try {
				blnPass = objDALAudit.SelectAuditByFKCompanyWheredtmDateChangedGreaterthanorequalto(vintFK, vdtmDateChanged, ref rdtAudit);
				
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}
	
			return blnPass;
		}

		public bool GetAuditByFKCompanyWheredtmDateChangedLessthanRows(int vintFK, DateTime vdtmDateChanged, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnPass = true;

			clsDALAudit objDALAudit = new clsDALAudit();

			try {
				blnPass = objDALAudit.SelectAuditByFKCompanyWheredtmDateChangedLessthan(vintFK, vdtmDateChanged, ref rdtAudit);
				
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}
	
			return blnPass;
		}

		public bool GetAuditByFKCompanyWheredtmDateChangedLessthanorequaltoRows(int vintFK, DateTime vdtmDateChanged, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnPass = true;

			clsDALAudit objDALAudit = new clsDALAudit();

			try {
				blnPass = objDALAudit.SelectAuditByFKCompanyWheredtmDateChangedLessthanorequalto(vintFK, vdtmDateChanged, ref rdtAudit);
				
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}
	
			return blnPass;
		}

		/// <summary>
		/// Passes both bounds in the order given, with no check that From is not later than To, so
		/// a reversed range goes to the data layer as is.
		/// </summary>
		public bool GetAuditByFKCompanyWheredtmDateChangedBetweenRows(int vintFK, DateTime vdtmDateChangedFrom, DateTime vdtmDateChangedTo, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnPass = true;

			clsDALAudit objDALAudit = new clsDALAudit();

			try {
				blnPass = objDALAudit.SelectAuditByFKCompanyWheredtmDateChangedBetween(vintFK, vdtmDateChangedFrom, vdtmDateChangedTo, ref rdtAudit);
				
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}
	
			return blnPass;
		}

		/// <summary>
		/// Unlike the FKCompany variants, takes neither a key nor a flag, so the data-layer query
		/// alone sets the filter.
		/// </summary>
		public bool GetAuditWhereblnProcessingTrueRows(ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnPass = true;

			clsDALAudit objDALAudit = new clsDALAudit();

			try {
				blnPass = objDALAudit.SelectAuditWhereblnProcessingTrue(ref rdtAudit);
				
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}
	
			return blnPass;
		}
		
		/// <summary>
		/// Builds one audit row from plain values and saves it. The row comes from dtAudit.NewRow,
		/// is filled field by field, and goes to SaveRow on a new clsAudit instance without a
		/// caller transaction.
		/// </summary>
		public bool CreateAudit(int vintPKEmployee, int vintPKCompany, string vstrChangeDescription, string vstrOldValue, string vstrNewValue, bool vblnProcessing, ref clsMessage robjMessage)
		{
			bool blnPass = true;
			clsAudit objAudit = new clsAudit();
			dstAudit.tblAuditDataTable dtAudit = new dstAudit.tblAuditDataTable();
			dstAudit.tblAuditRow drAudit;
			// intPK is handed to SaveRow by ref and reaches the DAL InsertRow only if the insert
			// path is taken.
			int intPK = 0;			
			List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();

			try {
				// NewRow creates a row with the table's schema but does not add it to dtAudit;
				// SaveRow works on that detached row.
				drAudit = (dstAudit.tblAuditRow)dtAudit.NewRow();
				// lngPKAudit is not assigned here, so the branch SaveRow takes depends on what the
				// new row's key column holds by default.
				drAudit.lngFKCompany = vintPKCompany;
				drAudit.lngFKEmployee = vintPKEmployee;
				drAudit.strChangeDescription = vstrChangeDescription;
				// DateTime.Now is read once for each of the two fields, so the date and time
				// values come from separate clock reads taken moments apart.
				drAudit.dtmDateChanged = DateTime.Now;
				drAudit.dtmTimeChanged = DateTime.Now;
				drAudit.strOldValue = vstrOldValue;
				drAudit.strNewValue = vstrNewValue;
				drAudit.blnProcessing = vblnProcessing;
				// The bool from SaveRow becomes the result, and exceptions it raises are rethrown
				// below to the caller of CreateAudit.
				blnPass = objAudit.SaveRow(drAudit, 
										   ref intPK, 
										   ref lsBLLMessage
										   );
			}
			catch (SqlException avEx) {
				blnPass = false;
				throw avEx;
			}
			catch (Exception aoEx) {
				blnPass = false;
				throw aoEx;
			}

			return blnPass;
		}



	}
}
