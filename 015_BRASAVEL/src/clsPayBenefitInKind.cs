using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace BRASAVEL
{

	/// <summary>
	/// Business Logic Layer class for table tblPayBenefitInKind.
	/// </summary>
	public class clsPayBenefitInKind
	{
		/// <summary>
		/// Gets the pay rows of an employee benefit in kind that is still active.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool GetPayBenefitInKindRowsForActiveEmployeeBenefitInKind(int vintFK, ref dstPayBenefitInKind.tblPayBenefitInKindDataTable rdtPayBenefitInKind)
		{
			bool blnSuccess = true;
			clsDALPayBenefitInKind clsDALPayBenefitInKindInstance = new clsDALPayBenefitInKind();

			try
			{
				blnSuccess = clsDALPayBenefitInKindInstance.SelectPayBenefitInKindForActiveEmployeeBenefitInKind(vintFK, ref rdtPayBenefitInKind);
			}
			catch (SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Gets the latest pay row of an employee benefit in kind of the given type.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool GetLatestPayBenefitInKindRowForEmployeeAndBenefitInKindType(int vintFKEmployeeBenefitInKind, int vintenmBenefitInKindType, ref dstPayBenefitInKind.tblPayBenefitInKindDataTable rdtPayBenefitInKind)
		{
			bool blnSuccess = true;
			clsDALPayBenefitInKind clsDALPayBenefitInKindInstance = new clsDALPayBenefitInKind();

			try
			{
				blnSuccess = clsDALPayBenefitInKindInstance.SelectLatestPayBenefitInKindRowForEmployeeAndBenefitInKindType(vintFKEmployeeBenefitInKind, vintenmBenefitInKindType, ref rdtPayBenefitInKind);
			}
			catch (SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Saves a row to tblPayBenefitInKind: an insert when the primary key is 0, otherwise an update.
		/// The row is validated first; an invalid row is not saved and its reasons go to rlsBLLMessage.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool SaveRow(
			dstPayBenefitInKind.tblPayBenefitInKindRow vdrPayBenefitInKind
			, ref int rintPKRowJustInserted
			, ref List<clsBLLMessage> rlsBLLMessage
			)
		{
			bool blnSuccess = true;
			clsDALPayBenefitInKind clsDALPayBenefitInKindInstance = new clsDALPayBenefitInKind();
			clsPayBenefitInKindValidate clsPayBenefitInKindValidateInstance = new clsPayBenefitInKindValidate();

			try
			{
				if (clsPayBenefitInKindValidateInstance.ValidatePayBenefitInKind(vdrPayBenefitInKind, ref rlsBLLMessage))
				{
					if (vdrPayBenefitInKind.lngPKPayBenefitInKind > 0)
					{
						blnSuccess = clsDALPayBenefitInKindInstance.UpdateRow(vdrPayBenefitInKind);
					}
					else
					{
						blnSuccess = clsDALPayBenefitInKindInstance.InsertRow(vdrPayBenefitInKind, ref rintPKRowJustInserted);
					}
				}
				else
				{
					blnSuccess = false;
				}
			}
			catch (SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}
	}
}
