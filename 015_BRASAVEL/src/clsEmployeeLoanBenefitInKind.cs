using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace BRASAVEL
{

	/// <summary>
	/// Business Logic Layer class for table tblEmployeeLoanBenefitInKind.
	/// </summary>
	public class clsEmployeeLoanBenefitInKind
	{
		/// <summary>
		/// Gets one row from tblEmployeeLoanBenefitInKind by primary key.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool GetEmployeeLoanBenefitInKindRow(int vintPK, ref dstEmployeeLoanBenefitInKind.tblEmployeeLoanBenefitInKindDataTable rdtEmployeeLoanBenefitInKind)
		{
			bool blnSuccess = true;
			clsDALEmployeeLoanBenefitInKind clsDALEmployeeLoanBenefitInKindInstance = new clsDALEmployeeLoanBenefitInKind();

			try
			{
				blnSuccess = clsDALEmployeeLoanBenefitInKindInstance.SelectRow(vintPK, ref rdtEmployeeLoanBenefitInKind);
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
		/// Gets the employee's rows from tblEmployeeLoanBenefitInKind.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool GetRowsByFKEmployee(int vintFK, ref dstEmployeeLoanBenefitInKind.tblEmployeeLoanBenefitInKindDataTable rdtEmployeeLoanBenefitInKind)
		{
			bool blnSuccess = true;
			clsDALEmployeeLoanBenefitInKind clsDALEmployeeLoanBenefitInKindInstance = new clsDALEmployeeLoanBenefitInKind();

			try
			{
				blnSuccess = clsDALEmployeeLoanBenefitInKindInstance.SelectByFKEmployee(vintFK, ref rdtEmployeeLoanBenefitInKind);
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
		/// Gets the employee's loans and the sum of their amounts.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool GetEmployeeLoanBenefitInKindSumOfLoan(int vintFKEmployee, ref dstEmployeeLoanBenefitInKind.tblEmployeeLoanBenefitInKindDataTable rdtEmployeeLoanBenefitInKind, ref double rdblSumOfLoan)
		{
			bool blnSuccess = true;
			clsDALEmployeeLoanBenefitInKind clsDALEmployeeLoanBenefitInKindInstance = new clsDALEmployeeLoanBenefitInKind();

			try
			{
				blnSuccess = clsDALEmployeeLoanBenefitInKindInstance.SelectEmployeeLoanBenefitInKindSumOfLoan(vintFKEmployee, ref rdtEmployeeLoanBenefitInKind, ref rdblSumOfLoan);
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
		/// Deletes one row from tblEmployeeLoanBenefitInKind by primary key.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool DeleteEmployeeLoanBenefitInKindRow(int vintPK)
		{
			bool blnSuccess = true;
			clsDALEmployeeLoanBenefitInKind clsDALEmployeeLoanBenefitInKindInstance = new clsDALEmployeeLoanBenefitInKind();

			try
			{
				blnSuccess = clsDALEmployeeLoanBenefitInKindInstance.DeleteRow(vintPK);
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
		/// Saves a row to tblEmployeeLoanBenefitInKind: an insert when the primary key is 0, otherwise an update.
		/// The row is validated first; an invalid row is not saved and its reasons go to rlsBLLMessage.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool SaveRow(
			dstEmployeeLoanBenefitInKind.tblEmployeeLoanBenefitInKindRow vdrEmployeeLoanBenefitInKind
			, ref int rintPKRowJustInserted
			, ref List<clsBLLMessage> rlsBLLMessage
			)
		{
			bool blnSuccess = true;
			clsDALEmployeeLoanBenefitInKind clsDALEmployeeLoanBenefitInKindInstance = new clsDALEmployeeLoanBenefitInKind();
			clsEmployeeLoanBenefitInKindValidate clsEmployeeLoanBenefitInKindValidateInstance = new clsEmployeeLoanBenefitInKindValidate();

			try
			{
				if (clsEmployeeLoanBenefitInKindValidateInstance.ValidateEmployeeLoanBenefitInKind(vdrEmployeeLoanBenefitInKind, ref rlsBLLMessage))
				{
					if (vdrEmployeeLoanBenefitInKind.lngPKEmployeeLoanBenefitInKind > 0)
					{
						blnSuccess = clsDALEmployeeLoanBenefitInKindInstance.UpdateRow(vdrEmployeeLoanBenefitInKind);
					}
					else
					{
						blnSuccess = clsDALEmployeeLoanBenefitInKindInstance.InsertRow(vdrEmployeeLoanBenefitInKind, ref rintPKRowJustInserted);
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
