/*
 * Validation entry point for a tax district dataset row; with an empty try block it returns true
 * for every row, adds nothing to rlsBLLMessage, and its catch clauses only rethrow.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Data.OleDb;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using DORVAVO.Lists.Table;
using GalneRen.Generic;
using BELDAVO;
using Newtonsoft.Json;
using System.Windows.Forms;

namespace BRASAVEL
{
	public class clsTaxDistrictValidate
	{


		public bool ValidateTaxDistrict(dstTaxDistrict.tblTaxDistrictRow vdrTaxDistrict, ref List<clsBLLMessage> rlsBLLMessage)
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
