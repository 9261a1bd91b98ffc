using System;
using System.Linq;
using GalneRen.Generic;

namespace BRASAVEL
{
	/// <summary>
	/// Common validation rules
	/// </summary>
	public class clsValidate
	{
		/// <summary>
		/// Check to see if a field is double
		/// </summary>
		/// <param name="vstrField">field to check</param>
        /// <returns>Valid boolean</returns>		
		public static bool ValidDouble(string vstrField)
		{
			bool blnResult = true;

			try
			{
				// Whitespace-only input is rejected before parsing; any exception, including one
				// from null input, also yields false.
				if (vstrField.Trim().Length == 0)
				{
					blnResult = false;
				}
				else
				{
					double dblTest;
					// Parses using the current culture.
					if (!double.TryParse(vstrField, out dblTest))
					{
						blnResult = false;
					}
				}
			}
			catch
			{
				blnResult = false;
			}

			return blnResult;
		}

		/// <summary>
		/// Check to see if email address is valid
		/// </summary>
		/// <param name="vstrEmail">Email</param>
		/// <returns>Valid boolean</returns>
		public bool ValidEmail(string vstrEmail)
		{
			bool blnResult = true;

			try
			{
				if (vstrEmail == "")
				{
					blnResult = false;
				}
				else
				{
					System.Net.Mail.MailAddress rlsEmail = new System.Net.Mail.MailAddress(vstrEmail);
					blnResult = (rlsEmail.Address == vstrEmail);
				}
			}
			catch
			{
				blnResult = false;
			}

			return blnResult;
		}

		/// <summary>
		/// Validates a tax code
		/// </summary>
		/// <param name="vstrTaxCode">Tax code</param>
		/// <param name="vstrTaxYear">Tax year</param>
		/// <returns>Tax code validity</returns>
		public bool ValidTaxCode(string vstrTaxCode, string vstrTaxYear)
		{
			GalneRen.Generic.clsString lrsString = new GalneRen.Generic.clsString();
			bool blnResult = true;
			string lstrTaxRegime = "";
			int lintTaxYear = 0;
			bool blnScottish = false;

			try
			{
				// Only the first four characters are used as the starting year, for example 2017
				// from "2017/18".
				lintTaxYear = Convert.ToInt32(vstrTaxYear.Substring(0, 4));

				// Sets which final letters a numeric code may carry in each year range; from 2016
				// onwards the set is L, M, N and T.
				if (lintTaxYear < 2015)
				{
					lstrTaxRegime = "LTPVJY";
				} else if (lintTaxYear == 2015) {
					lstrTaxRegime = "LMNPTY";
				}
				else
				{
					lstrTaxRegime = "LMNT";
				}

				// If Scottish Tax code remove the preceding "S"
				if (vstrTaxCode.StartsWith("S"))
				{
					blnScottish = true;
					vstrTaxCode = vstrTaxCode.Substring(1);
				}

				// 2 to 7 characters
				if (vstrTaxCode.Length >= 2 && vstrTaxCode.Length <= 7)
				{
					string lstrTaxCode;

					// 2 character tax codes use a different validation set
					if (vstrTaxCode.Trim().Length == 2)
					{
						lstrTaxCode = vstrTaxCode;
						blnResult = Valid2CharacterTaxCode(lstrTaxCode, lintTaxYear, lstrTaxRegime, blnScottish);
					}
					else
					{
						// K codes
						if (vstrTaxCode.StartsWith("K"))
						{
							lstrTaxCode = lrsString.Right(vstrTaxCode, 1);
							blnResult = lrsString.IsNumeric(lstrTaxCode);
						}
						else
						{
							// all other codes
							if (lstrTaxRegime.Contains(lrsString.Right(vstrTaxCode, 1)))
							{
								lstrTaxCode = lrsString.Left(vstrTaxCode, vstrTaxCode.Length - 1);
								blnResult = lrsString.IsNumeric(lstrTaxCode);
							}
							else
							{
								// default
								blnResult = ("CT0|CTI|LTD".Contains(vstrTaxCode));
							}
						}
					}
				}
				else
				{
					blnResult = false;
				}
			}
			catch (Exception ex)
			{
				blnResult = false;
				throw ex;
			}

			return blnResult;
		}

		/// <summary>
		/// Checks NI number using regex
		/// </summary>
		/// <param name="vstrNINumber">String containing NI number</param>
		/// <returns>A boolean indicating whether the NI number is valid</returns>
		public bool IsValidNINumber(string vstrNINumber)
		{
			bool blnResult = true;

			try
			{
				if (vstrNINumber.Length > 0)
				{
						// Two prefix letters from the allowed sets, six digits, then one or more
						// of A to D or space. An empty string skips the check and counts as valid.
						blnResult = System.Text.RegularExpressions.Regex.IsMatch(vstrNINumber, "^([ACEHJLMOPRSWXY][A-CEGHJ-NPR-TW-Z]|B[A-CEHJ-NPR-TW-Z]|G[ACEGHJ-NPR-TW-Z]|[KT][A-CEGHJ-MPR-TW-Z]|N[A-CEGHJL-NPR-SW-Z]|Z[A-CEGHJ-NPR-TW-Y])[0-9]{6}[A-D ]+$");
				}
			}
			catch (Exception ex)
			{
				throw ex;
			}

			return blnResult;
		}


		public bool IsValidNINumberEnd(string vstrNINumber)
		{
			bool blnResult = true;

			try
			{

				// An 8-character number has no suffix letter and is accepted without looking at
				// its end.
				if (vstrNINumber.Length == 8)
				{
					blnResult = true;
				}
				else
				{
					if (vstrNINumber.EndsWith("A") || vstrNINumber.EndsWith("B") || vstrNINumber.EndsWith("C") || vstrNINumber.EndsWith("D"))
					{
						blnResult = true;
					}
					else
					{
						blnResult = false;
					}
				}
			}
			catch (Exception ex)
			{
				throw ex;
			}

			return blnResult;
           
		}

		/// <summary>
		/// Validate a 2 character tax code
		/// </summary>
		/// <param name="vstrTaxCode">Tax code</param>
		/// <param name="vintTaxYear">Tax year</param>
		/// <param name="vstrValidSuffix">Valid suffix</param>
		/// <param name="vblnScottish">Scottish true/false</param>
		/// <returns>valid true/false</returns>
		public bool Valid2CharacterTaxCode(string vstrTaxCode, int vintTaxYear, string vstrValidSuffix, bool vblnScottish)
		{
			GalneRen.Generic.clsString lrsString = new GalneRen.Generic.clsString();
			bool blnResult = true;

			try
			{
				if (vstrTaxCode.Trim().Length == 2)
				{
					// NT, BR, D0, 0T, CT, D1
					if (!"NT|BR|D0|0T|CT|D1".Contains(vstrTaxCode))
					{
						// K codes
						if (vstrTaxCode.StartsWith("K"))
						{
							blnResult = lrsString.IsNumeric(lrsString.Right(vstrTaxCode, 1));
						}
						else
						{
							// other codes
							if (vstrValidSuffix.Contains(lrsString.Right(vstrTaxCode, 1)))
							{
								blnResult = lrsString.IsNumeric(lrsString.Left(vstrTaxCode, 1));
							}
							else
							{
								blnResult = false;
							}
						}
					}
					else
					{
						// D1 is rejected for years before 2011.
						if (vintTaxYear < 2011 && vstrTaxCode == "D1")
						{
							blnResult = false;
						}

						// NT is rejected for Scottish codes from 2016 onwards.
						if (vintTaxYear >= 2016 && vstrTaxCode == "NT" && vblnScottish)
						{
							blnResult = false;
						}
					}
				}
			}
			catch (Exception ex)
			{
				throw ex;
			}

			return blnResult;
		}
	}
}
