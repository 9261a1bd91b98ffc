/*
 * Returns a pass-or-fail result for one section row, taking a list of messages by reference
 * alongside the row.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DraleRix;
using QUAVOLIX;


namespace OBROTOR
{
	public class clsSectionValidate
	{
		#region Validate Functions

		public bool ValidateSection(QUAVOLIX.Datasets.Standard.dstSection.tblSectionRow vdrSection, ref List<clsBLLMessage> rlsBLLMessage)
		{
			// Starts as true; the try block runs no checks, so the section row passes and the
			// message list stays as given.
			var ysuccess = true;

			try
			{

			}
			catch (SqlException SQLex)
			{
				ysuccess = false;
				throw SQLex;
			}
			catch (Exception Ex)
			{
				ysuccess = false;
				throw Ex;
			}


			return ysuccess;

		}


		#endregion
		
	}
}
