using DORVAVO;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Text.RegularExpressions;
using GalneRen.Payroll.Enums;
using GalneRen.Generic;
using GalneRen.Generic.Enums;
using System;
using System.Linq.Expressions;

namespace BRASAVEL
{
	public class clsCompanyValidate
	{
		//This procedure will check if the object we are about to save is valid and if so then it will return true
		// and if not it will populate the rlsBLLMessage collection with messages describing what is wrong
		public Boolean ValidateCompany(dstCompany.tblCompanyRow vdrCompany, ref List<clsBLLMessage> rlsBLLMessage)
		{
			// Every check runs even after one fails, so the user sees all errors at once instead
			// of only the first.
			Boolean blnResult = true;
			List<clsMessage> blnMessages = new List<clsMessage>();
			clsBLLMessage objclsBLLMessage = new clsBLLMessage();
			try
			{
				// check if Company Name is valid 
				if (!ValidateCompanyName(vdrCompany.strCompanyName.Trim(), ref blnMessages))
				{
					blnResult = false;
				}

				//check if the Apprentice Levy Paid is valid
				if (!ValidateBFApprenticeLevyPaid(vdrCompany.dblBFApprenticeLevyPaid.ToString(), ref blnMessages))
				{
					blnResult = false;
				}
				
				//check if the Employment Allowance is valid
				if (!ValidateBFEmploymentAllowance(vdrCompany.dblBFEmpAllowance.ToString(), ref blnMessages))
				{
					blnResult = false;
				}

				if (blnMessages.Count > 0)
				{
					// Shared messages are converted and appended to rlsBLLMessage, and any
					// existing entries are kept.
					objclsBLLMessage.ConvertSharedMessageToBLLMessage(blnMessages, ref rlsBLLMessage);
				}
			}
			catch (SqlException SQLex) //specific database related errors
			{
				blnResult = false;
				throw SQLex;
			}
			catch (Exception ex) //other errors
			{
				blnResult = false;
				throw ex;
			}
			return blnResult;
		}

		public Boolean ValidateBFEmploymentAllowance(string strBFEmploymentAllowance, ref List<clsMessage> rlsMessage )
		{
			bool blnResult = true;

			try
			{
				// If ValidDouble accepts text that double.TryParse rejects, the value passes with
				// no message.
				if (clsValidate.ValidDouble(strBFEmploymentAllowance))
				{

					double dblValue;
					if (double.TryParse(strBFEmploymentAllowance, out dblValue ) == true)
					{
						//cast it to integer as we may have 3000.00 and we dont want BFEmploymentAllowance > 3000
						if ((int)dblValue > 3000)
						{
							rlsMessage.Add(new clsMessage("Error: B/F Employment Allowance can not be greater than 3000.", MessageType.Error));
							blnResult = false;
						}
					}
				}
				else
				{
					rlsMessage.Add(new clsMessage("Error: B/F Employment Allowance is not valid.", MessageType.Error));
					blnResult = false;
				}
			}
			catch (SqlException SQLex) //specific database related errors
			{
				blnResult = false;
				throw SQLex;
			}
			catch (Exception ex) //other errors
			{
				blnResult = false;
				throw ex;
			}
			return blnResult;
		}

		public Boolean ValidateBFApprenticeLevyPaid(string strBFApprenticeLevyPaid, ref List<clsMessage> rlsMessage )
		{
			bool blnResult = true;

			try
			{
				// Only the format is checked. There is no upper or lower limit on the levy amount.
				if (clsValidate.ValidDouble(strBFApprenticeLevyPaid) == false)
				{
					rlsMessage.Add(new clsMessage("Error: B/F Apprentice Levy Paid is not valid.", MessageType.Error));
					blnResult = false;
				}
			}
			catch (SqlException SQLex) //specific database related errors
			{
				blnResult = false;
				throw SQLex;
			}
			catch (Exception ex) //other errors
			{
				blnResult = false;
				throw ex;
			}
			return blnResult;
		}

		public Boolean ValidateCompanyName(string strCompanyName, ref List<clsMessage> rlsMessage)
		{
			Boolean blnResult = true;

			try
			{

				if (strCompanyName.Trim().Length == 0)
				{
					rlsMessage.Add(new clsMessage("Company Name must be supplied.", MessageType.Error));
					blnResult = false;
				}
			}
			catch (SqlException SQLex) //specific database related errors
			{
				blnResult = false;
				throw SQLex;
			}
			catch (Exception ex) //other errors
			{
				blnResult = false;
				throw ex;
			}
			return blnResult;
		}



		/// <summary>
		/// Always returns true. Failure shows only as a message added to rlsMessage. Empty input is
		/// accepted, and null throws on Length.
		/// </summary>
		public Boolean IsValidAccountOfficeRef(String vstrAccountOfficeRef, ref List<clsMessage>rlsMessage)
		{
			// Unanchored, so a match anywhere passes. For example, "x123PA1234567X" matches
			// because the pattern occurs inside it.
			const string strValidAccOff = "[0-9]{3}P[A-Z][0-9]{7}[0-9X]";
			try 
			{
			if (vstrAccountOfficeRef.Length > 0)
			{
				if (!Regex.IsMatch(vstrAccountOfficeRef, strValidAccOff))
					rlsMessage.Add(new clsMessage("Invalid Account Office Reference", MessageType.Error));
			}
			}
			catch(Exception ex)
			{
				throw ex; //to be handled in calling method
			}
			return true;

		}

		public Boolean IsValidTaxRef(String vstrTaxRef, ref List<clsMessage>rlsMessage)
		{
			// Unanchored, and any non-space character anywhere matches, so "  A" passes. Only
			// all-space input is rejected.
			const string strValidTaxRef = "[^ ].*";
			try {
			if (vstrTaxRef.Length > 0)
			{
				if (!Regex.IsMatch(vstrTaxRef, strValidTaxRef))
					rlsMessage.Add(new clsMessage("Invalid Tax Reference.", MessageType.Error));
			}
			
			}
			catch(Exception ex)
			{
				throw ex; //to be handled in calling method
			}
			return true;
		}
        
		/// <summary>
		/// Always returns true. Because the pattern is unanchored, "1234" and "a123" both pass
		/// since three digits appear in them.
		/// </summary>
		public Boolean IsValidTaxDistrict(String vstrTaxDistrict, ref List<clsMessage>rlsMessage)
		{
			const string strValidTaxDistrict = "[0-9]{3}";
			try 
			{
			if (vstrTaxDistrict.Length > 0)
			{
				if (!Regex.IsMatch(vstrTaxDistrict, strValidTaxDistrict))
					rlsMessage.Add(new clsMessage("Invalid Tax District.", MessageType.Error));
			}
			
			}
			catch(Exception ex)
			{
				throw ex; //to be handled in calling method
			}
			return true;
		}

		/// <summary>
		/// Field names not listed fall through with true and add no message.
		/// </summary>
		public Boolean ValidateCompanyByFieldName(string strFieldName, string strFieldValue, ref List<clsMessage> rlsMessage )
		{
			Boolean blnResult = true;
			try
			{
				switch (strFieldName)
				{

				case "strCompanyName":
					blnResult = ValidateCompanyName(strFieldValue,ref rlsMessage);
					break;
						
				case "strTaxDistrict":
					blnResult = IsValidTaxDistrict(strFieldValue, ref rlsMessage);
					break;
					
				case "strTaxRef":
					blnResult = IsValidTaxRef(strFieldValue, ref rlsMessage);
					break;
					
				// These results are always true, so callers must inspect rlsMessage to detect
				// failure.
				case "strAccountOfficeRef":
					blnResult = IsValidAccountOfficeRef(strFieldValue, ref rlsMessage);
					break;	
				}
			}
			catch (SqlException SQLex) //specific database related errors
			{
				blnResult = false;
				throw SQLex;
			}
			catch (Exception ex) //other errors
			{
				blnResult = false;
				throw ex;
			}
			return blnResult;
		}

	}
}
