/*
 * Checks one row of the DeclarationOfCompliance view for blank or badly formed fields, returning
 * true only when no check fires. Every check runs regardless of earlier failures, so a single call
 * collects all the problems in the row. The checks tagged Warning, for the Companies House and VAT
 * numbers, still set the result to false, so a row whose only issues are warnings fails too. The
 * letter code is checked three ways, and the pension scheme registry number is required only for
 * some beneficiaries.
 */
using System;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Extended;
using System.Data;
using System.Collections.Generic;
using QUAVOLIX;

namespace OBROTOR
{
		/// <summary>
		/// Checks that a declaration of compliance row holds the details needed before it is sent
		/// to the mirarex.
		/// </summary>
		public class clsDeclarationOfComplianceValidate
		{
				/// <summary>
				/// The caller must supply an existing list, since Add on a null list throws.
				/// Messages are appended, so entries already in the list from other rows stay.
				/// </summary>
				public bool ValidateDeclarationOfCompliance(dstxDeclarationOfCompliance.vwDeclarationOfComplianceRow vdrDeclarationOfCompliance, ref List<clsBLLMessage> rlsBLLMessage)
				{
						//This function validates a DeclarationOfCompliance Typed DataRow.
						//Each failed check adds a message to the list and makes the result false

						Boolean blnResult = true;

						// A field that cannot be read, or a null string reaching Trim, throws
						// here. The exception leaves through the catches below, and any messages
						// added before it stay in the list.
						try
						{
								//Validate

								if (vdrDeclarationOfCompliance.strCompanyName.Trim().Length == 0)
								{
										// Each message embeds the company name so that messages
										// from several rows can be told apart. When this
										// particular check fails, that name is itself blank.
										rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Company name must be supplied", clsEnum.enmMessageType.Critical));
										blnResult = false;
								}

								if (vdrDeclarationOfCompliance.strMiraRexLetterCode.Trim().Length == 0)
								{
										rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Letter code must be supplied", clsEnum.enmMessageType.Critical));
										blnResult = false;
								}

								// Runs even when the code is blank, so an empty code yields three
								// messages: blank, not starting with 1, and wrong length.
								if (vdrDeclarationOfCompliance.strMiraRexLetterCode.StartsWith("1") == false)
								{
										rlsBLLMessage.Add(new clsBLLMessage("Format Error", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Letter code must start with 1", clsEnum.enmMessageType.Critical));
										blnResult = false;
								}

								// Length is taken without trimming, unlike the blank check.
								// "1234567890" passes all three letter-code checks, "12345" fails
								// only this one, and "1234567890 " with a trailing space fails it
								// with length 11.
								if (vdrDeclarationOfCompliance.strMiraRexLetterCode.Length != 10)
								{
										rlsBLLMessage.Add(new clsBLLMessage("Format Error", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Letter code must be 10 characters long", clsEnum.enmMessageType.Critical));
										blnResult = false;
								}

								if (vdrDeclarationOfCompliance.strCompaniesHouseNumber.Trim().Length == 0)
								{
										// Typed as a Warning, yet it still makes the result false.
										// The boolean alone therefore does not tell warnings from
										// critical errors; the message types in the list do.
										rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Warning: Companies House number should be supplied if registered with Companies House", clsEnum.enmMessageType.Warning));
										blnResult = false;
								}

								if (vdrDeclarationOfCompliance.strVATNo.Trim().Length == 0)
								{
										rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Warning: VAT number should be supplied if available", clsEnum.enmMessageType.Warning));
										blnResult = false;
								}

								if (vdrDeclarationOfCompliance.strPrimaryContactTitle.Trim().Length == 0)
								{
										rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Employer title must be supplied", clsEnum.enmMessageType.Critical));
										blnResult = false;
								}

								if (vdrDeclarationOfCompliance.strPrimaryContactTitle.Trim().Length == 0)
								{
										rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Employer title must be supplied", clsEnum.enmMessageType.Critical));
										blnResult = false;
								}

								if (vdrDeclarationOfCompliance.strPrimaryContactForenames.Trim().Length == 0)
								{
										rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Employer forename must be supplied", clsEnum.enmMessageType.Critical));
										blnResult = false;
								}

								if (vdrDeclarationOfCompliance.strPrimaryContactSurname.Trim().Length == 0)
								{
										rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Employer surname must be supplied", clsEnum.enmMessageType.Critical));
										blnResult = false;
								}

								if (vdrDeclarationOfCompliance.strPrimaryContactWorkEmailAddress.Trim().Length == 0)
								{
										rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Employer email must be supplied", clsEnum.enmMessageType.Critical));
										blnResult = false;
								}

								if (vdrDeclarationOfCompliance.strPrimaryContactAddress1.Trim().Length == 0)
								{
										rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Employer address line 1 must be supplied", clsEnum.enmMessageType.Critical));
										blnResult = false;
								}

								if (vdrDeclarationOfCompliance.strPrimaryContactPostCode.Trim().Length == 0)
								{
										rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Employer postcode must be supplied", clsEnum.enmMessageType.Critical));
										blnResult = false;
								}

								if (vdrDeclarationOfCompliance.strPAYERef.Trim().Length == 0)
								{
										rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: PAYE Reference must be supplied", clsEnum.enmMessageType.Critical));
										blnResult = false;
								}

								if (vdrDeclarationOfCompliance.strSchemeRef.Trim().Length == 0)
								{
										rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Employer Pension Scheme Reference must be supplied", clsEnum.enmMessageType.Critical));
										blnResult = false;
								}

								if (vdrDeclarationOfCompliance.strBeneficiary.Trim().Length == 0)
								{
										rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Beneficiary name must be supplied", clsEnum.enmMessageType.Critical));
										blnResult = false;
								}

								if (vdrDeclarationOfCompliance.strBeneficiaryAddress1.Trim().Length == 0)
								{
										rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Beneficiary address line 1 must be supplied", clsEnum.enmMessageType.Critical));
										blnResult = false;
								}

								if (vdrDeclarationOfCompliance.strBeneficiaryPostcode.Trim().Length == 0)
								{
										rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Beneficiary postcode must be supplied", clsEnum.enmMessageType.Critical));
										blnResult = false;
								}

								if (vdrDeclarationOfCompliance.strPensionFundName.Trim().Length == 0)
								{
										rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Pension fund name must be supplied", clsEnum.enmMessageType.Critical));
										blnResult = false;
								}

								// The registry number may be blank only when the lowercased
								// beneficiary name contains "nest". For example, "NEST" lowers to
								// "nest" and skips the check, while "Acme Pensions" with a blank
								// number fails it.
								if (vdrDeclarationOfCompliance.strPensionSchemeRegistryNumber.Trim().Length == 0 && !vdrDeclarationOfCompliance.strBeneficiary.ToLower().Contains("nest"))
								{
										rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Pension Scheme Registry Number must be supplied", clsEnum.enmMessageType.Critical));
										blnResult = false;
								}
						}
						catch (System.Data.SqlClient.SqlException err)
						{
								// Both catches rethrow, so a thrown exception reaches the caller
								// and the false set here is never returned.
								blnResult = false;
								throw (err);
						}
						catch (Exception err)
						{
								blnResult = false;
								throw (err);
						}
						return blnResult;

				}
		}
}
