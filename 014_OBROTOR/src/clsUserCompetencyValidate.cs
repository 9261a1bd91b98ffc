using System;
using System.Collections.Generic;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using System.Data.SqlClient;
using DraleRix;
using CyteFenDAL;

namespace OBROTOR
{
	/// <summary>
	/// The validator for user competency rows.
	/// </summary>
	public class clsUserCompetencyValidate
	{
		/// <summary>
		/// Function to validate User Competency.
		/// Requires: A dstUserCompetency.tblUserCompetencyRow object containing the row to validate and a List of type clsBLLMessage to store errors.
		/// Ensures: Returns True if all is valid, or False if the data is invalid.
		/// </summary>
		/// <param name="vdrUserCompetency"></param>
		/// <param name="rlsBLLMessage"></param>
		/// <returns></returns>
		public bool ValidateUserCompetency(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency, ref List<clsBLLMessage> rlsBLLMessage)
		{
			// The try block is empty, so this method always returns true and never adds anything
			// to rlsBLLMessage.
			bool blnValid = true;

			try
			{
			}

			catch (SqlException exceptSQL)
			{
				blnValid = false;
				// Writing "throw exceptSQL" resets the exception's stack trace to this point, so
				// the place where it was first thrown is lost.
				throw exceptSQL;
			}

			catch (Exception exceptGeneral)
			{
				blnValid = false;
				throw exceptGeneral;
			}

			return blnValid;
		}
	
	}
}
