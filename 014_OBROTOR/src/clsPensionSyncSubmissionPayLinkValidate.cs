/*
 * Accepts a PensionSyncSubmissionPayLink row and a by-ref message list and returns true on every
 * call, since its try block contains nothing and the message list is never modified.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;
using DraleRix.Common;


namespace OBROTOR
{
	public class clsPensionSyncSubmissionPayLinkValidate
	{

		public bool ValidatePensionSyncSubmissionPayLink(dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow vdrPensionSyncSubmissionPayLink, ref List<clsBLLMessage> rlsBLLMessage)
		{

			bool blnSuccess = true;


			try
			{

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
