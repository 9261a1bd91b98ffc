/*
 * Two validation overloads for a variant, one taking a dataset row and one a Variant object; both
 * have empty try blocks, so each returns true and leaves rlsBLLMessage as passed.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;
using GalneRen.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using DORVAVO.Lists.Table;


namespace BRASAVEL
{
	public class clsVariantValidate
	{


		public bool ValidateVariant(
			dstVariant.tblVariantRow vdrVariant, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnValid = true;
			try {
			}
			catch (SqlException err) {
				blnValid = false;
				throw (err);
			}
			catch (Exception err) {
				blnValid = false;
				throw (err);
			}
			return blnValid;
		}

		/// <summary>
		/// Object form of the check; a caller holding either the row or the Variant gets the same
		/// true result.
		/// </summary>
		public bool ValidateVariant(Variant vobjVariant, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnValid = true;
			try {
			}
			catch (SqlException err) {
				blnValid = false;
				throw (err);
			}
			catch (Exception err) {
				blnValid = false;
				throw (err);
			}
			return blnValid;
		}



	}
}
