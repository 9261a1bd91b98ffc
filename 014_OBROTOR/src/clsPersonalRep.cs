/*
 * Business-layer wrapper over QUAVOLIX.clsDALPersonalRep. Every method builds a fresh data-access
 * object, forwards its arguments and returns that object's bool, keeping no state between calls.
 * Reads and foreign-key lookups fill the caller's typed table through a ref argument. Every
 * insert, update and save path first runs clsPersonalRepValidate and stops with false if it fails.
 * Overloads taking a SqlConnection and SqlTransaction pass both through unchanged, leaving commit
 * and rollback to the caller.
 */
using System.Collections.Generic;

namespace OBROTOR
{

	public class clsPersonalRep
	{

		/// <summary>
		/// Fills rdtPersonalRep with the row keyed by vintPK and returns SelectRow's own bool,
		/// which always replaces the initial true.
		/// </summary>
		public bool GetPersonalRepRow(int vintPK, ref QUAVOLIX.Datasets.Standard.dstPersonalRep.tblPersonalRepDataTable rdtPersonalRep)
		{

			bool functionReturnValue = true;
			QUAVOLIX.clsDALPersonalRep acxDALPersonalRep = new QUAVOLIX.clsDALPersonalRep();

			functionReturnValue = acxDALPersonalRep.SelectRow(vintPK, ref rdtPersonalRep);


			return functionReturnValue;

		}
		/// <summary>
		/// No key is passed, so which rows fill rdtPersonalRep is left to SelectRows.
		/// </summary>
		public bool GetPersonalRepRows(ref QUAVOLIX.Datasets.Standard.dstPersonalRep.tblPersonalRepDataTable rdtPersonalRep)
		{

			bool functionReturnValue = true;
			QUAVOLIX.clsDALPersonalRep acxDALPersonalRep = new QUAVOLIX.clsDALPersonalRep();

			functionReturnValue = acxDALPersonalRep.SelectRows(ref rdtPersonalRep);


			return functionReturnValue;

		}

		/// <summary>
		/// Deletes by key with no validation step, unlike the insert and update paths.
		/// </summary>
		public bool DeletePersonalRepRow(int vintPK)
		{

			bool functionReturnValue = true;
			QUAVOLIX.clsDALPersonalRep acxDALPersonalRep = new QUAVOLIX.clsDALPersonalRep();

			functionReturnValue = acxDALPersonalRep.DeleteRow(vintPK);


			return functionReturnValue;

		}
		/// <summary>
		/// Calls DeleteRows with no key or filter, so its scope is set entirely in the data layer.
		/// </summary>
		public bool DeletePersonalRepRows()
		{

			bool functionReturnValue = true;
			QUAVOLIX.clsDALPersonalRep acxDALPersonalRep = new QUAVOLIX.clsDALPersonalRep();

			functionReturnValue = acxDALPersonalRep.DeleteRows();


			return functionReturnValue;

		}

		/// <summary>
		/// If ValidatePersonalRep returns false, InsertRow is never called and
		/// rintPKRowJustInserted keeps the caller's value; otherwise the data layer's result is
		/// returned.
		/// </summary>
		public bool InsertRow(QUAVOLIX.Datasets.Standard.dstPersonalRep.tblPersonalRepRow vdrPersonalRep, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{

			bool functionReturnValue = true;
			QUAVOLIX.clsDALPersonalRep acxDALPersonalRep = new QUAVOLIX.clsDALPersonalRep();
			clsPersonalRepValidate acxPersonalRepValidate = new clsPersonalRepValidate();

			if (acxPersonalRepValidate.ValidatePersonalRep(vdrPersonalRep, ref rlsBLLMessage) == true)
			{

				functionReturnValue = acxDALPersonalRep.InsertRow(vdrPersonalRep, ref rintPKRowJustInserted);


			}
			else
			{

				functionReturnValue = false;

			}

			return functionReturnValue;

		}
		/// <summary>
		/// Same gate, with the insert run on the caller's rcnn inside rtrn. Nothing here commits or
		/// rolls back, so the caller decides the transaction's outcome.
		/// </summary>
		public bool InsertRow(QUAVOLIX.Datasets.Standard.dstPersonalRep.tblPersonalRepRow vdrPersonalRep, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{

			bool functionReturnValue = true;
			QUAVOLIX.clsDALPersonalRep acxDALPersonalRep = new QUAVOLIX.clsDALPersonalRep();
			clsPersonalRepValidate acxPersonalRepValidate = new clsPersonalRepValidate();

			if (acxPersonalRepValidate.ValidatePersonalRep(vdrPersonalRep, ref rlsBLLMessage) == true)
			{

				functionReturnValue = acxDALPersonalRep.InsertRow(vdrPersonalRep, ref rintPKRowJustInserted, ref rcnn, ref rtrn);


			}
			else
			{

				functionReturnValue = false;

			}

			return functionReturnValue;

		}

		/// <summary>
		/// Validates, then updates without a caller transaction. A failed check returns false
		/// before any database call.
		/// </summary>
		public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstPersonalRep.tblPersonalRepRow vdrPersonalRep, ref List<clsBLLMessage> rlsBLLMessage)
		{

			bool functionReturnValue = true;
			QUAVOLIX.clsDALPersonalRep acxDALPersonalRep = new QUAVOLIX.clsDALPersonalRep();
			clsPersonalRepValidate acxPersonalRepValidate = new clsPersonalRepValidate();

			if (acxPersonalRepValidate.ValidatePersonalRep(vdrPersonalRep, ref rlsBLLMessage) == true)
			{

				functionReturnValue = acxDALPersonalRep.UpdateRow(vdrPersonalRep);


			}
			else
			{

				functionReturnValue = false;

			}

			return functionReturnValue;

		}
		/// <summary>
		/// Transaction-bound update behind the same check; on failure nothing is sent on rcnn or
		/// rtrn.
		/// </summary>
		public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstPersonalRep.tblPersonalRepRow vdrPersonalRep, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{

			bool functionReturnValue = true;
			QUAVOLIX.clsDALPersonalRep acxDALPersonalRep = new QUAVOLIX.clsDALPersonalRep();
			clsPersonalRepValidate acxPersonalRepValidate = new clsPersonalRepValidate();

			if (acxPersonalRepValidate.ValidatePersonalRep(vdrPersonalRep, ref rlsBLLMessage) == true)
			{

				functionReturnValue = acxDALPersonalRep.UpdateRow(vdrPersonalRep, ref rcnn, ref rtrn);


			}
			else
			{

				functionReturnValue = false;

			}

			return functionReturnValue;

		}

		/// <summary>
		/// Worked case: lngPKPersonalRep 7 with a passing check goes to UpdateRow, and 0 with a
		/// passing check goes to InsertRow. Any key with a failing check writes nothing, because
		/// validation runs before the key test.
		/// </summary>
		public bool SaveRow(QUAVOLIX.Datasets.Standard.dstPersonalRep.tblPersonalRepRow vdrPersonalRep, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{

			bool functionReturnValue = true;
			QUAVOLIX.clsDALPersonalRep acxDALPersonalRep = new QUAVOLIX.clsDALPersonalRep();

			// A key above zero updates the existing row; zero or less inserts a new one and
			// returns the new key in rintPKRowJustInserted. ValidatePersonalRep runs first; a
			// failed check returns false and adds its messages to rlsBLLMessage.
			if (new clsPersonalRepValidate().ValidatePersonalRep(vdrPersonalRep, ref rlsBLLMessage) == false)
			{

				functionReturnValue = false;

			}
			else if (vdrPersonalRep.lngPKPersonalRep > 0)
			{

				functionReturnValue = acxDALPersonalRep.UpdateRow(vdrPersonalRep);

			}
			else
			{

				// Only this branch passes rintPKRowJustInserted to the data layer; on the update
				// branch it stays as the caller passed it.
				functionReturnValue = acxDALPersonalRep.InsertRow(vdrPersonalRep, ref rintPKRowJustInserted);

			}

			return functionReturnValue;

		}
		/// <summary>
		/// Both branches run on rcnn and rtrn. A rejected row sends nothing on them and leaves
		/// rintPKRowJustInserted unchanged.
		/// </summary>
		public bool SaveRow(QUAVOLIX.Datasets.Standard.dstPersonalRep.tblPersonalRepRow vdrPersonalRep, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{

			bool functionReturnValue = true;
			QUAVOLIX.clsDALPersonalRep acxDALPersonalRep = new QUAVOLIX.clsDALPersonalRep();

			// Same update-or-insert split, using the caller's connection and transaction. The
			// same validation runs first here too.
			if (new clsPersonalRepValidate().ValidatePersonalRep(vdrPersonalRep, ref rlsBLLMessage) == false)
			{

				functionReturnValue = false;

			}
			else if (vdrPersonalRep.lngPKPersonalRep > 0)
			{

				functionReturnValue = acxDALPersonalRep.UpdateRow(vdrPersonalRep, ref rcnn, ref rtrn);

			}
			else
			{

				functionReturnValue = acxDALPersonalRep.InsertRow(vdrPersonalRep, ref rintPKRowJustInserted, ref rcnn, ref rtrn);

			}

			return functionReturnValue;

		}


		/// <summary>
		/// Fills rdtPersonalRep with the rows SelectByFKTitlePersonalRep matches for vintFK; vintFK
		/// is not checked here.
		/// </summary>
		public bool GetRowsByFKTitlePersonalRep(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPersonalRep.tblPersonalRepDataTable rdtPersonalRep)
		{

			bool functionReturnValue = true;
			QUAVOLIX.clsDALPersonalRep acxDALPersonalRep = new QUAVOLIX.clsDALPersonalRep();

			functionReturnValue = acxDALPersonalRep.SelectByFKTitlePersonalRep(vintFK, ref rdtPersonalRep);


			return functionReturnValue;

		}
		/// <summary>
		/// Same lookup by a different foreign key, through SelectByFKEmployee.
		/// </summary>
		public bool GetRowsByFKEmployee(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPersonalRep.tblPersonalRepDataTable rdtPersonalRep)
		{

			bool functionReturnValue = true;
			QUAVOLIX.clsDALPersonalRep acxDALPersonalRep = new QUAVOLIX.clsDALPersonalRep();

			functionReturnValue = acxDALPersonalRep.SelectByFKEmployee(vintFK, ref rdtPersonalRep);


			return functionReturnValue;

		}
		/// <summary>
		/// Deletes the rows DeleteByFKTitlePersonalRep matches for vintFK. This method has no
		/// overload taking a connection or transaction.
		/// </summary>
		public bool DeleteRowsByFKTitlePersonalRep(int vintFK)
		{

			bool functionReturnValue = true;
			QUAVOLIX.clsDALPersonalRep acxDALPersonalRep = new QUAVOLIX.clsDALPersonalRep();

			functionReturnValue = acxDALPersonalRep.DeleteByFKTitlePersonalRep(vintFK);


			return functionReturnValue;

		}
		/// <summary>
		/// Employee-keyed counterpart of the delete above; the returned bool is
		/// DeleteByFKEmployee's.
		/// </summary>
		public bool DeleteRowsByFKEmployee(int vintFK)
		{

			bool functionReturnValue = true;
			QUAVOLIX.clsDALPersonalRep acxDALPersonalRep = new QUAVOLIX.clsDALPersonalRep();

			functionReturnValue = acxDALPersonalRep.DeleteByFKEmployee(vintFK);


			return functionReturnValue;

		}

	}

}
