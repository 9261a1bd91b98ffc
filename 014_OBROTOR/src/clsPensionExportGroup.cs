/*
 * Business-layer wrapper over clsDALPensionExportGroup. Each public method creates a new
 * data-access object, forwards its arguments and returns that object's bool, so no state is kept
 * between calls. Reads fill the caller's typed table through a ref argument. InsertRow and
 * UpdateRow first run clsPensionExportGroupValidate and reach the data layer only when it returns
 * true. SaveRow picks insert or update from the row's key and goes straight to the data layer.
 * Overloads taking a SqlConnection and SqlTransaction pass both through, and this class never
 * commits or rolls back.
 */
using System.Collections.Generic;

namespace BRASAVEL
{

	public class clsPensionExportGroup
	{

		/// <summary>
		/// Fills rdtPensionExportGroup with the row keyed by vintPK and returns SelectRow's own
		/// bool, which always replaces the initial true.
		/// </summary>
		public bool GetPensionExportGroupRow(int vintPK, ref DORVAVO.Datasets.Standard.dstPensionExportGroup.tblPensionExportGroupDataTable rdtPensionExportGroup)
		{

			bool functionReturnValue = true;
			DORVAVO.clsDALPensionExportGroup acxDALPensionExportGroup = new DORVAVO.clsDALPensionExportGroup();

			functionReturnValue = acxDALPensionExportGroup.SelectRow(vintPK, ref rdtPensionExportGroup);


			return functionReturnValue;

		}
		/// <summary>
		/// No key is passed, so SelectRows alone decides which rows land in rdtPensionExportGroup.
		/// </summary>
		public bool GetPensionExportGroupRows(ref DORVAVO.Datasets.Standard.dstPensionExportGroup.tblPensionExportGroupDataTable rdtPensionExportGroup)
		{

			bool functionReturnValue = true;
			DORVAVO.clsDALPensionExportGroup acxDALPensionExportGroup = new DORVAVO.clsDALPensionExportGroup();

			functionReturnValue = acxDALPensionExportGroup.SelectRows(ref rdtPensionExportGroup);


			return functionReturnValue;

		}

		/// <summary>
		/// Deletes by key through DeleteRow, with no validation or existence check first.
		/// </summary>
		public bool DeletePensionExportGroupRow(int vintPK)
		{

			bool functionReturnValue = true;
			DORVAVO.clsDALPensionExportGroup acxDALPensionExportGroup = new DORVAVO.clsDALPensionExportGroup();

			functionReturnValue = acxDALPensionExportGroup.DeleteRow(vintPK);


			return functionReturnValue;

		}
		/// <summary>
		/// DeleteRows gets no key or filter, so what it removes is decided wholly in the data
		/// layer.
		/// </summary>
		public bool DeletePensionExportGroupRows()
		{

			bool functionReturnValue = true;
			DORVAVO.clsDALPensionExportGroup acxDALPensionExportGroup = new DORVAVO.clsDALPensionExportGroup();

			functionReturnValue = acxDALPensionExportGroup.DeleteRows();


			return functionReturnValue;

		}

		/// <summary>
		/// Validation gates the write. If ValidatePensionExportGroup returns false, the data layer
		/// is never called, false is returned and rintPKRowJustInserted keeps the value the caller
		/// passed in.
		/// </summary>
		public bool InsertRow(DORVAVO.Datasets.Standard.dstPensionExportGroup.tblPensionExportGroupRow vdrPensionExportGroup, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{

			bool functionReturnValue = true;
			DORVAVO.clsDALPensionExportGroup acxDALPensionExportGroup = new DORVAVO.clsDALPensionExportGroup();
			clsPensionExportGroupValidate acxPensionExportGroupValidate = new clsPensionExportGroupValidate();

			if (acxPensionExportGroupValidate.ValidatePensionExportGroup(vdrPensionExportGroup, ref rlsBLLMessage) == true)
			{

				// The data layer receives rintPKRowJustInserted by ref, so any key it assigns
				// reaches the caller.
				functionReturnValue = acxDALPensionExportGroup.InsertRow(vdrPensionExportGroup, ref rintPKRowJustInserted);


			}
			else
			{

				functionReturnValue = false;

			}

			return functionReturnValue;

		}
		/// <summary>
		/// Same validation gate as the other InsertRow, but the insert runs on rcnn inside rtrn.
		/// Opening, committing and rolling back both are left to the caller, since nothing here
		/// does so.
		/// </summary>
		public bool InsertRow(DORVAVO.Datasets.Standard.dstPensionExportGroup.tblPensionExportGroupRow vdrPensionExportGroup, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{

			bool functionReturnValue = true;
			DORVAVO.clsDALPensionExportGroup acxDALPensionExportGroup = new DORVAVO.clsDALPensionExportGroup();
			clsPensionExportGroupValidate acxPensionExportGroupValidate = new clsPensionExportGroupValidate();

			if (acxPensionExportGroupValidate.ValidatePensionExportGroup(vdrPensionExportGroup, ref rlsBLLMessage) == true)
			{

				functionReturnValue = acxDALPensionExportGroup.InsertRow(vdrPensionExportGroup, ref rintPKRowJustInserted, ref rcnn, ref rtrn);


			}
			else
			{

				functionReturnValue = false;

			}

			return functionReturnValue;

		}

		/// <summary>
		/// Returns false without any database call when validation fails; otherwise returns
		/// UpdateRow's result.
		/// </summary>
		public bool UpdateRow(DORVAVO.Datasets.Standard.dstPensionExportGroup.tblPensionExportGroupRow vdrPensionExportGroup, ref List<clsBLLMessage> rlsBLLMessage)
		{

			bool functionReturnValue = true;
			DORVAVO.clsDALPensionExportGroup acxDALPensionExportGroup = new DORVAVO.clsDALPensionExportGroup();
			clsPensionExportGroupValidate acxPensionExportGroupValidate = new clsPensionExportGroupValidate();

			if (acxPensionExportGroupValidate.ValidatePensionExportGroup(vdrPensionExportGroup, ref rlsBLLMessage) == true)
			{

				functionReturnValue = acxDALPensionExportGroup.UpdateRow(vdrPensionExportGroup);


			}
			else
			{

				functionReturnValue = false;

			}

			return functionReturnValue;

		}
		/// <summary>
		/// Transaction-bound update: after a failed validation nothing is sent on rcnn or rtrn, and
		/// false is returned.
		/// </summary>
		public bool UpdateRow(DORVAVO.Datasets.Standard.dstPensionExportGroup.tblPensionExportGroupRow vdrPensionExportGroup, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{

			bool functionReturnValue = true;
			DORVAVO.clsDALPensionExportGroup acxDALPensionExportGroup = new DORVAVO.clsDALPensionExportGroup();
			clsPensionExportGroupValidate acxPensionExportGroupValidate = new clsPensionExportGroupValidate();

			if (acxPensionExportGroupValidate.ValidatePensionExportGroup(vdrPensionExportGroup, ref rlsBLLMessage) == true)
			{

				functionReturnValue = acxDALPensionExportGroup.UpdateRow(vdrPensionExportGroup, ref rcnn, ref rtrn);


			}
			else
			{

				functionReturnValue = false;

			}

			return functionReturnValue;

		}

		/// <summary>
		/// Chooses the write from the key alone: an lngPKPensionExportGroup of 42 goes to
		/// UpdateRow, while 0 or -5 goes to InsertRow. This path calls the data layer directly,
		/// without clsPensionExportGroupValidate.
		/// </summary>
		public bool SaveRow(DORVAVO.Datasets.Standard.dstPensionExportGroup.tblPensionExportGroupRow vdrPensionExportGroup, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{

			bool functionReturnValue = true;
			DORVAVO.clsDALPensionExportGroup acxDALPensionExportGroup = new DORVAVO.clsDALPensionExportGroup();

			if (vdrPensionExportGroup.lngPKPensionExportGroup > 0)
			{

				functionReturnValue = acxDALPensionExportGroup.UpdateRow(vdrPensionExportGroup);

			}
			else
			{

				// Only the insert branch hands rintPKRowJustInserted to the data layer; after an
				// update it stays as the caller passed it.
				functionReturnValue = acxDALPensionExportGroup.InsertRow(vdrPensionExportGroup, ref rintPKRowJustInserted);

			}

			return functionReturnValue;

		}
		/// <summary>
		/// Transaction-bound form of the same key test, with both branches running on the caller's
		/// rcnn and rtrn.
		/// </summary>
		public bool SaveRow(DORVAVO.Datasets.Standard.dstPensionExportGroup.tblPensionExportGroupRow vdrPensionExportGroup, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{

			bool functionReturnValue = true;
			DORVAVO.clsDALPensionExportGroup acxDALPensionExportGroup = new DORVAVO.clsDALPensionExportGroup();

			if (vdrPensionExportGroup.lngPKPensionExportGroup > 0)
			{

				functionReturnValue = acxDALPensionExportGroup.UpdateRow(vdrPensionExportGroup, ref rcnn, ref rtrn);

			}
			else
			{

				functionReturnValue = acxDALPensionExportGroup.InsertRow(vdrPensionExportGroup, ref rintPKRowJustInserted, ref rcnn, ref rtrn);

			}

			return functionReturnValue;

		}


	}

}
