/*
 * Business-layer wrapper over QUAVOLIX.clsDALSubmission. Each method makes a new data-access
 * object, forwards its arguments and returns that object's bool, so calls share no state. Reads
 * and the company lookup fill the caller's typed table by ref. InsertRow and UpdateRow run
 * clsSubmissionValidate first and skip the data layer when it fails, while SaveRow branches on
 * lngPKSubmission alone and calls the data layer directly. Connection-and-transaction overloads
 * forward rcnn and rtrn, leaving commit and rollback to the caller.
 */
using System.Collections.Generic;

namespace OBROTOR
{

	public class clsSubmission
	{

		/// <summary>
		/// Returns SelectRow's bool after it fills rdtSubmission for key vintPK; the starting true
		/// never survives.
		/// </summary>
		public bool GetSubmissionRow(int vintPK, ref QUAVOLIX.Datasets.Standard.dstSubmission.tblSubmissionDataTable rdtSubmission)
		{

			bool functionReturnValue = true;
			QUAVOLIX.clsDALSubmission acxDALSubmission = new QUAVOLIX.clsDALSubmission();

			functionReturnValue = acxDALSubmission.SelectRow(vintPK, ref rdtSubmission);


			return functionReturnValue;

		}
		/// <summary>
		/// Passes no key, so SelectRows decides which rows fill rdtSubmission.
		/// </summary>
		public bool GetSubmissionRows(ref QUAVOLIX.Datasets.Standard.dstSubmission.tblSubmissionDataTable rdtSubmission)
		{

			bool functionReturnValue = true;
			QUAVOLIX.clsDALSubmission acxDALSubmission = new QUAVOLIX.clsDALSubmission();

			functionReturnValue = acxDALSubmission.SelectRows(ref rdtSubmission);


			return functionReturnValue;

		}

		/// <summary>
		/// Deletes by key with no prior validation or existence check.
		/// </summary>
		public bool DeleteSubmissionRow(int vintPK)
		{

			bool functionReturnValue = true;
			QUAVOLIX.clsDALSubmission acxDALSubmission = new QUAVOLIX.clsDALSubmission();

			functionReturnValue = acxDALSubmission.DeleteRow(vintPK);


			return functionReturnValue;

		}
		/// <summary>
		/// DeleteRows gets no key or filter, so what it removes is set wholly in the data layer.
		/// </summary>
		public bool DeleteSubmissionRows()
		{

			bool functionReturnValue = true;
			QUAVOLIX.clsDALSubmission acxDALSubmission = new QUAVOLIX.clsDALSubmission();

			functionReturnValue = acxDALSubmission.DeleteRows();


			return functionReturnValue;

		}

		/// <summary>
		/// When ValidateSubmission fails, false is returned, the data layer is not called and
		/// rintPKRowJustInserted keeps the caller's value.
		/// </summary>
		public bool InsertRow(QUAVOLIX.Datasets.Standard.dstSubmission.tblSubmissionRow vdrSubmission, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{

			bool functionReturnValue = true;
			QUAVOLIX.clsDALSubmission acxDALSubmission = new QUAVOLIX.clsDALSubmission();
			clsSubmissionValidate acxSubmissionValidate = new clsSubmissionValidate();

			if (acxSubmissionValidate.ValidateSubmission(vdrSubmission, ref rlsBLLMessage) == true)
			{

				functionReturnValue = acxDALSubmission.InsertRow(vdrSubmission, ref rintPKRowJustInserted);


			}
			else
			{

				functionReturnValue = false;

			}

			return functionReturnValue;

		}
		/// <summary>
		/// Same gate, but the insert runs on the caller's rcnn within rtrn.
		/// </summary>
		public bool InsertRow(QUAVOLIX.Datasets.Standard.dstSubmission.tblSubmissionRow vdrSubmission, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{

			bool functionReturnValue = true;
			QUAVOLIX.clsDALSubmission acxDALSubmission = new QUAVOLIX.clsDALSubmission();
			clsSubmissionValidate acxSubmissionValidate = new clsSubmissionValidate();

			if (acxSubmissionValidate.ValidateSubmission(vdrSubmission, ref rlsBLLMessage) == true)
			{

				functionReturnValue = acxDALSubmission.InsertRow(vdrSubmission, ref rintPKRowJustInserted, ref rcnn, ref rtrn);


			}
			else
			{

				functionReturnValue = false;

			}

			return functionReturnValue;

		}

		/// <summary>
		/// A validation failure returns false with no database call; otherwise UpdateRow's result
		/// is returned.
		/// </summary>
		public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstSubmission.tblSubmissionRow vdrSubmission, ref List<clsBLLMessage> rlsBLLMessage)
		{

			bool functionReturnValue = true;
			QUAVOLIX.clsDALSubmission acxDALSubmission = new QUAVOLIX.clsDALSubmission();
			clsSubmissionValidate acxSubmissionValidate = new clsSubmissionValidate();

			if (acxSubmissionValidate.ValidateSubmission(vdrSubmission, ref rlsBLLMessage) == true)
			{

				functionReturnValue = acxDALSubmission.UpdateRow(vdrSubmission);


			}
			else
			{

				functionReturnValue = false;

			}

			return functionReturnValue;

		}
		/// <summary>
		/// Transaction-bound update behind the same check.
		/// </summary>
		public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstSubmission.tblSubmissionRow vdrSubmission, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{

			bool functionReturnValue = true;
			QUAVOLIX.clsDALSubmission acxDALSubmission = new QUAVOLIX.clsDALSubmission();
			clsSubmissionValidate acxSubmissionValidate = new clsSubmissionValidate();

			if (acxSubmissionValidate.ValidateSubmission(vdrSubmission, ref rlsBLLMessage) == true)
			{

				functionReturnValue = acxDALSubmission.UpdateRow(vdrSubmission, ref rcnn, ref rtrn);


			}
			else
			{

				functionReturnValue = false;

			}

			return functionReturnValue;

		}

		/// <summary>
		/// Tests the key only: an lngPKSubmission of 15 goes to UpdateRow, while 0 or -1 goes to
		/// InsertRow. clsSubmissionValidate is not run on this path.
		/// </summary>
		public bool SaveRow(QUAVOLIX.Datasets.Standard.dstSubmission.tblSubmissionRow vdrSubmission, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{

			bool functionReturnValue = true;
			QUAVOLIX.clsDALSubmission acxDALSubmission = new QUAVOLIX.clsDALSubmission();

			if (vdrSubmission.lngPKSubmission > 0)
			{

				functionReturnValue = acxDALSubmission.UpdateRow(vdrSubmission);

			}
			else
			{

				// rintPKRowJustInserted is handed to the data layer only on this branch.
				functionReturnValue = acxDALSubmission.InsertRow(vdrSubmission, ref rintPKRowJustInserted);

			}

			return functionReturnValue;

		}
		/// <summary>
		/// Same key split, with both branches running on rcnn and rtrn.
		/// </summary>
		public bool SaveRow(QUAVOLIX.Datasets.Standard.dstSubmission.tblSubmissionRow vdrSubmission, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{

			bool functionReturnValue = true;
			QUAVOLIX.clsDALSubmission acxDALSubmission = new QUAVOLIX.clsDALSubmission();

			if (vdrSubmission.lngPKSubmission > 0)
			{

				functionReturnValue = acxDALSubmission.UpdateRow(vdrSubmission, ref rcnn, ref rtrn);

			}
			else
			{

				functionReturnValue = acxDALSubmission.InsertRow(vdrSubmission, ref rintPKRowJustInserted, ref rcnn, ref rtrn);

			}

			return functionReturnValue;

		}


		/// <summary>
		/// Fills rdtSubmission with the rows SelectByFKCompany matches for vintFK.
		/// </summary>
		public bool GetRowsByFKCompany(int vintFK, ref QUAVOLIX.Datasets.Standard.dstSubmission.tblSubmissionDataTable rdtSubmission)
		{

			bool functionReturnValue = true;
			QUAVOLIX.clsDALSubmission acxDALSubmission = new QUAVOLIX.clsDALSubmission();

			functionReturnValue = acxDALSubmission.SelectByFKCompany(vintFK, ref rdtSubmission);


			return functionReturnValue;

		}
		/// <summary>
		/// Deletes the rows DeleteByFKCompany matches for vintFK. This delete has no connection or
		/// transaction overload.
		/// </summary>
		public bool DeleteRowsByFKCompany(int vintFK)
		{

			bool functionReturnValue = true;
			QUAVOLIX.clsDALSubmission acxDALSubmission = new QUAVOLIX.clsDALSubmission();

			functionReturnValue = acxDALSubmission.DeleteByFKCompany(vintFK);


			return functionReturnValue;

		}

	}

}
