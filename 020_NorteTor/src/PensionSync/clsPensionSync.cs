/*
 * Builds pension membership and contribution (PASS) documents for a company and either sends them
 * to a remote pension endpoint or renders a preview of them. Each public entry point follows the
 * same steps. It resolves an intermediary id, chooses a sandbox or live endpoint from the file
 * type, loads the company row and stores its duty start date in a shared field, then builds or
 * submits. The submit paths create an unsaved transaction row before sending and save it only
 * after a successful send. They then read the job id from the XML response, write audit XML and
 * update the transaction. A failed send still updates the transaction, saves pay-link records and
 * audits the failed body. Errors reach the caller as clsBLLMessage entries plus a false result,
 * and exceptions are rethrown.
 */
using System;
using System.IO;
using System.Xml.Serialization;
using System.Collections.Generic;
using Newtonsoft.Json;
using BRASAVEL;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;
using GalneRen;
using GalneRen.Payroll;
using GalneRen.Pensions.Enums;
using GalneRen.Generic;
using GalneRen.Generic.Constants;
using GalneRen.Generic.Enums;
using GalneRen.Payroll.Enums;
using clsEnum = BRASAVEL.clsEnum;
using clsAudit = GalneRen.Payroll.clsAudit;
using clsDefaultColumnValues = GalneRen.Generic.Constants.clsDefaultColumnValues;

namespace NorteTor.PensionSync
{
	public partial class clsPensionSync
	{
		/// <summary>
		/// Instance fields shared by this class's methods; all four start at DateTime.MinValue.
		/// dtmCompanyStagingDate is overwritten with the company's dtmDutyStart in each public
		/// method, just before the PASS build or send call.
		/// </summary>
		DateTime dtmPRPStart = DateTime.MinValue;
		DateTime dtmPRPEnd = DateTime.MinValue;
		DateTime dtmPayslipDate = DateTime.MinValue;
		DateTime dtmCompanyStagingDate = DateTime.MinValue;

		/// <summary>
		/// Sends one combined membership-and-contributions submission to the PensionPlaypen
		/// destination for a company. The send uses fixed arguments: pay period 1, pay frequency 1,
		/// beneficiary 0 and pension fund 0. On success the saved transaction key and the job id
		/// come back through the ref parameters.
		/// </summary>
		public bool SubmitAssessmentToPensionPlayPen(int vintPKCompany, ref int rintPKPensionSyncTransaction, ref string rstrJobId, ref List<clsBLLMessage> rlsBLLError)
		{
			bool blnReturn = true;
			string strURL = "";
			string strResponse = "";
			string strIntermediaryId = "";

			clsGeneric objGeneric = new clsGeneric();
			clsConfiguration objConfig = new clsConfiguration();

			clsPensionSyncMemberAndContributionResponse objPsMACResponse = new clsPensionSyncMemberAndContributionResponse();

			dstPensionSyncTransaction.tblPensionSyncTransactionDataTable tblPensionSyncTransaction = new dstPensionSyncTransaction.tblPensionSyncTransactionDataTable();
			dstPensionSyncTransaction.tblPensionSyncTransactionRow drwPensionSyncTransaction = (dstPensionSyncTransaction.tblPensionSyncTransactionRow)tblPensionSyncTransaction.NewRow();

			clsAudit objAudit = new clsAudit();
			clsCompany objCompany = new clsCompany();
			dstCompany.tblCompanyDataTable tblCompany = new dstCompany.tblCompanyDataTable();

			string strErrorMessage = "";
			string strBodyAndUrl = "";

			List<clsMessage> objMessages = new List<clsMessage>();
			clsBLLMessage objBLLMessage = new clsBLLMessage();

			dstxPapdis.vwPapdisDataTable vwPapdis = new dstxPapdis.vwPapdisDataTable();

			try
			{
				// This overload takes no test flag, so the sandbox id is chosen by the same
				// developer and Development feature-set check used for the endpoint below.
				blnReturn = GetIntermediaryId(ref strIntermediaryId);
				// No transaction row is created or saved when the intermediary id cannot be found;
				// the caller only gets the critical message and false.
				if (blnReturn == false)
				{
					clsBLLMessage objBLLMsg = new clsBLLMessage();
					objBLLMsg.MessageDescription = "An Intermediary Account has not been created and is required prior to submission.";
					objBLLMsg.MessageLocation = "";
					objBLLMsg.MessageTitle = "Pension Submission Error";
					objBLLMsg.MessageType = clsEnum.enmMessageType.Critical;
					rlsBLLError.Add(objBLLMsg);
					blnReturn = false;
				}
				else
				{
					if (blnReturn == true)
					{
						// The sandbox host is used only when both checks hold; every other case
						// goes to the live host. Because GetIntermediaryId applies the same
						// condition, a sandbox id is always paired with the sandbox URL here.
						if (objGeneric.IsTalmevikDeveloper() == true && objConfig.GetFeatureSet() == FeatureSet.Development)
						{
							strURL = "https://sandboxapi.pensionsync.com/api/membermaintenance_and_contributions/";
						}
						else
						{
							strURL = "https://api.pensionsync.com/api/membermaintenance_and_contributions/";
						}
						
						// Fills the new, still unsaved row, including strDocumentId, which the
						// send below carries. If the company row is not found, this call's result
						// is the one tested next.
						blnReturn = CreatePensionSyncTransaction(PensionSyncDestination.PensionPlaypen, PensionFileSubmissionType.PayPeriodMembershipAndContributions, PensionSyncSubmissionType.PensionPlaypen, strURL, ref drwPensionSyncTransaction);

						if (objCompany.GetCompanyRow(vintPKCompany, ref tblCompany))
						{
							// Set before the send so that code running during
							// SubmitPASSToPensionSync sees this company's duty start date in the
							// shared field.
							dtmCompanyStagingDate = tblCompany[0].dtmDutyStart;

							// The do-not-deliver flag comes from IsDoNotDeliverToEndPoint,
							// separately from the host choice above. strBodyAndUrl, strResponse
							// and vwPapdis are filled through ref for the audit, deserialisation
							// and pay-link steps that follow.
							blnReturn = SubmitPASSToPensionSync(1, vintPKCompany, 1, 0, PensionFileSubmissionType.PayPeriodMembershipAndContributions, PensionSyncDestination.PensionPlaypen, strIntermediaryId, IsDoNotDeliverToEndPoint(), strURL, drwPensionSyncTransaction.strDocumentId, 0, "Company: " + tblCompany[0].strCompanyName, ref strBodyAndUrl, ref strResponse, ref rlsBLLError, ref vwPapdis);
						}
						
						if (blnReturn == true)
						{
							// The transaction is saved only after a successful send. This assigns
							// rintPKPensionSyncTransaction, which the audit record below
							// references.
							blnReturn = SavePensionSyncTransaction(vintPKCompany, ref rintPKPensionSyncTransaction, ref drwPensionSyncTransaction, ref rlsBLLError);
							if (blnReturn == false)
							{
								return false;
							}

							objAudit.StorePensionSyncXML(tblCompany[0].strCompanyName, PensionSyncSubmissionType.PensionPlaypen, "", 0, SubmissionStatus.Successful, false, rintPKPensionSyncTransaction, strBodyAndUrl, ref strErrorMessage, ref objMessages);
							// A failed save has returned above. Only the later
							// UpdatePensionSyncTransaction result is returned.
							blnReturn = objBLLMessage.ConvertSharedMessageToBLLMessage(objMessages, ref rlsBLLError);

							//Deserialize Response
							XmlSerializer objMemberAndContributionSerializer = new XmlSerializer(typeof(clsPensionSyncMemberAndContributionResponse));
							// The response text is XML and is deserialised into
							// clsPensionSyncMemberAndContributionResponse. An empty or malformed
							// response throws here and goes to the catch block.
							using (TextReader tr = new StringReader(strResponse))
							{
								objPsMACResponse = (clsPensionSyncMemberAndContributionResponse)objMemberAndContributionSerializer.Deserialize(tr);
							}
							// The job id is copied to both the ref parameter and the row before
							// the row is written back by UpdatePensionSyncTransaction.
							rstrJobId = objPsMACResponse.strJobId;
							drwPensionSyncTransaction.strJobId = rstrJobId;

							blnReturn = UpdatePensionSyncTransaction(drwPensionSyncTransaction, objPsMACResponse, ref rlsBLLError);
						}
						else
						{
							//Update transaction table with any possible job ids that were returned.
							if (UpdatePensionSyncTransaction(drwPensionSyncTransaction, objPsMACResponse, ref rlsBLLError) == true)
							{
								// The overload without a filter record is used here. It runs only
								// when the transaction update succeeds, and its result is not
								// checked.
								SavePayLinkRecord(vwPapdis, drwPensionSyncTransaction, PensionSyncDestination.PensionPlaypen, ref rlsBLLError);
							}
							//Log Response
							if (strBodyAndUrl != "")
							{
								// Reloads the company row so the audit has the company name, even
								// when the send failed early.
								if (objCompany.GetCompanyRow(vintPKCompany, ref tblCompany))
								{
									objAudit.StorePensionSyncXML(tblCompany[0].strCompanyName, PensionSyncSubmissionType.PensionPlaypen, "", 0, SubmissionStatus.Failed, false, rintPKPensionSyncTransaction, strBodyAndUrl, ref strErrorMessage, ref objMessages);
									objBLLMessage.ConvertSharedMessageToBLLMessage(objMessages, ref rlsBLLError);
								}
							}
						}
					}
				}
			}
			catch (Exception exc)
			{
				blnReturn = false;
				// The exception is rethrown, so the caller sees the exception rather than a false
				// result.
				throw exc;
			}
			return blnReturn;
		}

		/// <summary>
		/// When test mode is on, returns a fixed sandbox id and true without touching the account
		/// data. Otherwise the result and the id come from clsAccount.GetPensionSyncIntermediaryID.
		/// </summary>
		public bool GetIntermediaryId(bool vblnTestMode, ref string rstrIntermediaryId)
		{
			bool blnResult = true;
			clsGeneric objGeneric = new clsGeneric();
			clsAccount objAccount = new clsAccount();
			clsConfiguration objConfig = new clsConfiguration();
			try
			{
				if (vblnTestMode)
				{
					rstrIntermediaryId = "YOUR_SANDBOX_INTERMEDIARY_ID";
				}
				else
				{
					blnResult = objAccount.GetPensionSyncIntermediaryID(ref rstrIntermediaryId);
				}
			}
			catch (Exception exc)
			{
				throw exc;
			}
			return blnResult;
		}

		/// <summary>
		/// Same as the test-mode overload, except that the sandbox id is chosen when the current
		/// user passes IsTalmevikDeveloper and the configured feature set is Development.
		/// </summary>
		public bool GetIntermediaryId(ref string rstrIntermediaryId)
		{
			bool blnResult = true;
			clsGeneric objGeneric = new clsGeneric();
			clsAccount objAccount = new clsAccount();
			clsConfiguration objConfig = new clsConfiguration();
			try
			{
				if (objGeneric.IsTalmevikDeveloper() == true && objConfig.GetFeatureSet() == FeatureSet.Development)
				{
					rstrIntermediaryId = "YOUR_SANDBOX_INTERMEDIARY_ID";
				}
				else
				{
					blnResult = objAccount.GetPensionSyncIntermediaryID(ref rstrIntermediaryId);
				}
			}
			catch (Exception exc)
			{
				throw exc;
			}
			return blnResult;
		}

		/// <summary>
		/// Builds a PASS document for one pay period and passes it to BuildPASSFileAndPreview. No
		/// transaction row, audit record or pay-link record is written.
		/// </summary>
		public bool PreviewMembershipAndContributionsFile(int vintPKCompany, int vintPayPeriod, int vintFKLUPayFrequency, int vintBeneficiary, PensionSyncDestination venmPensionSyncDestination, PensionFileSubmissionType venmPensionFileType, int vintPKPensionFund, ref List<clsBLLMessage> rlsBLLError)
		{
			bool blnReturn = true;
			string strURL = "";
			string strResponse = "";
			string strIntermediaryId = "";

			clsGeneric objGeneric = new clsGeneric();
			clsConfiguration objConfig = new clsConfiguration();

			clsPensionSyncMemberAndContributionResponse objPsMACResponse = new clsPensionSyncMemberAndContributionResponse();

			clsAudit objAudit = new clsAudit();
			clsCompany objCompany = new clsCompany();
			dstCompany.tblCompanyDataTable tblCompany = new dstCompany.tblCompanyDataTable();

			string VstrErrorMessage = "";
			string strBodyAndUrl = "";

			List<clsMessage> objMessages = new List<clsMessage>();
			clsBLLMessage objBLLMessage = new clsBLLMessage();

			dstxPapdis.vwPapdisDataTable vwPapdis = new dstxPapdis.vwPapdisDataTable();

			PensionSyncSubmissionType enmPsSubmissionType = PensionSyncSubmissionType.MembershipAndContributions;

			try
			{
				// A missing intermediary id stops the preview before anything is built, with a
				// File Generation Error message.
				blnReturn = GetIntermediaryId(ref strIntermediaryId);
				if (blnReturn == false)
				{
					clsBLLMessage objBLLMsg = new clsBLLMessage();
					objBLLMsg.MessageDescription = "An Intermediary account has not been created and is required prior to generating a submission file.";
					objBLLMsg.MessageLocation = "";
					objBLLMsg.MessageTitle = "File Generation Error";
					objBLLMsg.MessageType = clsEnum.enmMessageType.Critical;
					rlsBLLError.Add(objBLLMsg);
					blnReturn = false;
				}
				else
				{

					if (blnReturn == true)
					{
						// The host is chosen from IsDoNotDeliverToEndPoint here, whereas the
						// submit method chooses it from its vblnTestMode argument.
						if (IsDoNotDeliverToEndPoint() == true)
						{
							if (venmPensionFileType == PensionFileSubmissionType.PayPeriodMemberShip)
							{
								strURL = "https://sandboxapi.pensionsync.com/api/membermaintenance/";
								enmPsSubmissionType = PensionSyncSubmissionType.Membership;
							}
							else if (venmPensionFileType == PensionFileSubmissionType.PayPeriodContributions)
							{
								strURL = "https://sandboxapi.pensionsync.com/api/membercontribution/";
								enmPsSubmissionType = PensionSyncSubmissionType.Contribution;
							}
							else
							{
								strURL = "https://sandboxapi.pensionsync.com/api/membermaintenance_and_contributions/";
							}
						}
						else
						{
							if (venmPensionFileType == PensionFileSubmissionType.PayPeriodMemberShip)
							{
								strURL = "https://api.pensionsync.com/api/membermaintenance/";
								enmPsSubmissionType = PensionSyncSubmissionType.Membership;
							}
							else if (venmPensionFileType == PensionFileSubmissionType.PayPeriodContributions)
							{
								strURL = "https://api.pensionsync.com/api/membercontribution/";
								enmPsSubmissionType = PensionSyncSubmissionType.Contribution;
							}
							else
							{
								strURL = "https://api.pensionsync.com/api/membermaintenance_and_contributions/";
							}
						}


						// When no company row comes back, nothing is built and the method still
						// returns true without adding a message.
						if (objCompany.GetCompanyRow(vintPKCompany, ref tblCompany))
						{
							PAPDISDocumentType objPASS = new PAPDISDocumentType();

							dtmCompanyStagingDate = tblCompany[0].dtmDutyStart;

							// CreatePASS fills objPASS and vwPapdis in memory. The empty string
							// argument fills the same position that the submit method fills with
							// the document id.
							blnReturn = CreatePASS(ref objPASS, vintPayPeriod, vintPKCompany, vintFKLUPayFrequency, vintBeneficiary, strIntermediaryId, venmPensionFileType, venmPensionSyncDestination, "", vintPKPensionFund, ref rlsBLLError, ref vwPapdis);

							//BuildPASSFile can be used too when the file is created on file but at this stage all the info is held in memory.
							if (blnReturn == true)
							{
								// The preview call's result is not assigned, so the method's
								// return value reflects CreatePASS only. Preview problems reach
								// the caller only through rlsBLLError.
								BuildPASSFileAndPreview(objPASS, venmPensionSyncDestination, strIntermediaryId, IsDoNotDeliverToEndPoint(), "", "", ref strBodyAndUrl, ref rlsBLLError);
							}
						}
					}
				}
			}
			catch (Exception exc)
			{
				blnReturn = false;
				throw exc;
			}
			return blnReturn;
		}

		/// <summary>
		/// Same flow as PreviewMembershipAndContributionsFile, but the document covers the pay
		/// periods from vintPayPeriodFrom to vintPayPeriodTo through CreatePASSForPeriodRange.
		/// </summary>
		public bool PreviewMembershipAndContributionsFileByPeriodRange(int vintPKCompany, int vintPayPeriodFrom, int vintPayPeriodTo, int vintFKLUPayFrequency, int vintBeneficiary, PensionSyncDestination venmPensionSyncDestination, PensionFileSubmissionType venmPensionFileType, int vintPKPensionFund, ref List<clsBLLMessage> rlsBLLError)
		{
			bool blnReturn = true;
			string strURL = "";
			string strResponse = "";
			string strIntermediaryId = "";

			clsGeneric objGeneric = new clsGeneric();
			clsConfiguration objConfig = new clsConfiguration();

			clsPensionSyncMemberAndContributionResponse objPsMACResponse = new clsPensionSyncMemberAndContributionResponse();

			clsAudit objAudit = new clsAudit();
			clsCompany objCompany = new clsCompany();
			dstCompany.tblCompanyDataTable tblCompany = new dstCompany.tblCompanyDataTable();

			string VstrErrorMessage = "";
			string strBodyAndUrl = "";

			List<clsMessage> objMessages = new List<clsMessage>();
			clsBLLMessage objBLLMessage = new clsBLLMessage();

			dstxPapdis.vwPapdisDataTable vwPapdis = new dstxPapdis.vwPapdisDataTable();

			PensionSyncSubmissionType enmPsSubmissionType = PensionSyncSubmissionType.MembershipAndContributions;

			try
			{
				blnReturn = GetIntermediaryId(ref strIntermediaryId);
				if (blnReturn == false)
				{
					clsBLLMessage objBLLMsg = new clsBLLMessage();
					objBLLMsg.MessageDescription = "An Intermediary account has not been created and is required prior to generating a submission file.";
					objBLLMsg.MessageLocation = "";
					objBLLMsg.MessageTitle = "File Generation Error";
					objBLLMsg.MessageType = clsEnum.enmMessageType.Critical;
					rlsBLLError.Add(objBLLMsg);
					blnReturn = false;
				}
				else
				{

					if (blnReturn == true)
					{
						if (IsDoNotDeliverToEndPoint() == true)
						{
							if (venmPensionFileType == PensionFileSubmissionType.PayPeriodMemberShip)
							{
								strURL = "https://sandboxapi.pensionsync.com/api/membermaintenance/";
								enmPsSubmissionType = PensionSyncSubmissionType.Membership;
							}
							else if (venmPensionFileType == PensionFileSubmissionType.PayPeriodContributions)
							{
								strURL = "https://sandboxapi.pensionsync.com/api/membercontribution/";
								enmPsSubmissionType = PensionSyncSubmissionType.Contribution;
							}
							else
							{
								strURL = "https://sandboxapi.pensionsync.com/api/membermaintenance_and_contributions/";
							}
						}
						else
						{
							if (venmPensionFileType == PensionFileSubmissionType.PayPeriodMemberShip)
							{
								strURL = "https://api.pensionsync.com/api/membermaintenance/";
								enmPsSubmissionType = PensionSyncSubmissionType.Membership;
							}
							else if (venmPensionFileType == PensionFileSubmissionType.PayPeriodContributions)
							{
								strURL = "https://api.pensionsync.com/api/membercontribution/";
								enmPsSubmissionType = PensionSyncSubmissionType.Contribution;
							}
							else
							{
								strURL = "https://api.pensionsync.com/api/membermaintenance_and_contributions/";
							}
						}


						if (objCompany.GetCompanyRow(vintPKCompany, ref tblCompany))
						{
							PAPDISDocumentType objPASS = new PAPDISDocumentType();

							dtmCompanyStagingDate = tblCompany[0].dtmDutyStart;

							// The range bounds are passed in from-then-to order, ahead of the
							// company key, unlike the single-period CreatePASS call.
							blnReturn = CreatePASSForPeriodRange(ref objPASS, vintPayPeriodFrom, vintPayPeriodTo, vintPKCompany, vintFKLUPayFrequency, vintBeneficiary, strIntermediaryId, venmPensionFileType, venmPensionSyncDestination, "", vintPKPensionFund, ref rlsBLLError, ref vwPapdis);

							//BuildPASSFile can be used too when the file is created on file but at this stage all the info is held in memory.
							if (blnReturn == true)
							{
								// As in the single-period preview, only CreatePASSForPeriodRange
								// decides the return value.
								BuildPASSFileAndPreview(objPASS, venmPensionSyncDestination, strIntermediaryId, IsDoNotDeliverToEndPoint(), "", "", ref strBodyAndUrl, ref rlsBLLError);
							}
						}
					}
				}
			}
			catch (Exception exc)
			{
				blnReturn = false;
				throw exc;
			}
			return blnReturn;
		}

		/// <summary>
		/// Same preview flow, but the document is built from a table of pension funds and their
		/// last paid tax periods through CreatePASSMultiplePension.
		/// </summary>
		public bool PreviewMembershipAndContributionsFileMultiPension(dstxPensionFundAndLastPaidPeriod.vwPensionFundAndLastPaidTaxPeriodDataTable vdtPensionFundAndLastPaidPeriod, int vintPKCompany, int vintPayPeriod, int vintFKLUPayFrequency, int vintBeneficiary, PensionSyncDestination venmPensionSyncDestination, PensionFileSubmissionType venmPensionFileType, int vintPKPensionFund, ref List<clsBLLMessage> rlsBLLError)
		{
			bool blnReturn = true;
			string strURL = "";
			string strResponse = "";
			string strIntermediaryId = "";

			clsGeneric objGeneric = new clsGeneric();
			clsConfiguration objConfig = new clsConfiguration();

			clsPensionSyncMemberAndContributionResponse objPsMACResponse = new clsPensionSyncMemberAndContributionResponse();

			clsAudit objAudit = new clsAudit();
			clsCompany objCompany = new clsCompany();
			dstCompany.tblCompanyDataTable tblCompany = new dstCompany.tblCompanyDataTable();

			string VstrErrorMessage = "";
			string strBodyAndUrl = "";

			List<clsMessage> objMessages = new List<clsMessage>();
			clsBLLMessage objBLLMessage = new clsBLLMessage();

			dstxPapdis.vwPapdisDataTable vwPapdis = new dstxPapdis.vwPapdisDataTable();

			PensionSyncSubmissionType enmPsSubmissionType = PensionSyncSubmissionType.MembershipAndContributions;

			try
			{
				blnReturn = GetIntermediaryId(ref strIntermediaryId);
				if (blnReturn == false)
				{
					clsBLLMessage objBLLMsg = new clsBLLMessage();
					objBLLMsg.MessageDescription = "An Intermediary account has not been created and is required prior to generating a submission file.";
					objBLLMsg.MessageLocation = "";
					objBLLMsg.MessageTitle = "File Generation Error";
					objBLLMsg.MessageType = clsEnum.enmMessageType.Critical;
					rlsBLLError.Add(objBLLMsg);
					blnReturn = false;
				}
				else
				{

					if (blnReturn == true)
					{
						if (IsDoNotDeliverToEndPoint() == true)
						{
							if (venmPensionFileType == PensionFileSubmissionType.PayPeriodMemberShip)
							{
								strURL = "https://sandboxapi.pensionsync.com/api/membermaintenance/";
								enmPsSubmissionType = PensionSyncSubmissionType.Membership;
							}
							else if (venmPensionFileType == PensionFileSubmissionType.PayPeriodContributions)
							{
								strURL = "https://sandboxapi.pensionsync.com/api/membercontribution/";
								enmPsSubmissionType = PensionSyncSubmissionType.Contribution;
							}
							else
							{
								strURL = "https://sandboxapi.pensionsync.com/api/membermaintenance_and_contributions/";
							}
						}
						else
						{
							if (venmPensionFileType == PensionFileSubmissionType.PayPeriodMemberShip)
							{
								strURL = "https://api.pensionsync.com/api/membermaintenance/";
								enmPsSubmissionType = PensionSyncSubmissionType.Membership;
							}
							else if (venmPensionFileType == PensionFileSubmissionType.PayPeriodContributions)
							{
								strURL = "https://api.pensionsync.com/api/membercontribution/";
								enmPsSubmissionType = PensionSyncSubmissionType.Contribution;
							}
							else
							{
								strURL = "https://api.pensionsync.com/api/membermaintenance_and_contributions/";
							}
						}


						if (objCompany.GetCompanyRow(vintPKCompany, ref tblCompany))
						{
							PAPDISDocumentType objPASS = new PAPDISDocumentType();

							dtmCompanyStagingDate = tblCompany[0].dtmDutyStart;

							// Note the argument order: pay period, then pay frequency, then
							// company key. This differs from CreatePASS, where the company key
							// comes before the pay frequency.
							blnReturn = CreatePASSMultiplePension(ref objPASS, vdtPensionFundAndLastPaidPeriod, vintPayPeriod, vintFKLUPayFrequency, vintPKCompany, vintBeneficiary, strIntermediaryId, venmPensionFileType, venmPensionSyncDestination, "", ref rlsBLLError, ref vwPapdis);

							//BuildPASSFile can be used too when the file is created on file but at this stage all the info is held in memory.
							if (blnReturn == true)
							{
								BuildPASSFileAndPreview(objPASS, venmPensionSyncDestination, strIntermediaryId, IsDoNotDeliverToEndPoint(), "", "", ref strBodyAndUrl, ref rlsBLLError);
							}
						}

					}
				}
			}
			catch (Exception exc)
			{
				blnReturn = false;
				throw exc;
			}
			return blnReturn;
		}

		/// <summary>
		/// Submits one pay period's membership, contributions or combined file. vblnTestMode drives
		/// both the intermediary id and the sandbox-or-live host, while vblnDoNotDeliver is passed
		/// separately to the send.
		/// </summary>
		public bool SubmitMembershipAndContributionsToPensionSync(int vintPKCompany, int vintPayPeriod, int vintFKLUPayFrequency, int vintBeneficiary, PensionSyncDestination venmPensionSyncDestination, PensionFileSubmissionType venmPensionFileType, int vintPKPensionFund, bool vblnTestMode, bool vblnDoNotDeliver, ref int rintPKPensionSyncTransaction, ref string rstrJobId, ref List<clsBLLMessage> rlsBLLError)
		{
			bool blnReturn = true;
			string strURL = "";
			string strResponse = "";
			string strIntermediaryId = "";

			clsGeneric objGeneric = new clsGeneric();
			clsConfiguration objConfig = new clsConfiguration();

			clsPensionSyncMemberAndContributionResponse objPsMACResponse = new clsPensionSyncMemberAndContributionResponse();

			dstPensionSyncTransaction.tblPensionSyncTransactionDataTable tblPensionSyncTransaction = new dstPensionSyncTransaction.tblPensionSyncTransactionDataTable();
			dstPensionSyncTransaction.tblPensionSyncTransactionRow drwPensionSyncTransaction = (dstPensionSyncTransaction.tblPensionSyncTransactionRow)tblPensionSyncTransaction.NewRow();

			clsAudit objAudit = new clsAudit();
			clsCompany objCompany = new clsCompany();
			dstCompany.tblCompanyDataTable tblCompany = new dstCompany.tblCompanyDataTable();

			string strErrorMessage = "";
			string strBodyAndUrl = "";

			List<clsMessage> objMessages = new List<clsMessage>();
			clsBLLMessage objBLLMessage = new clsBLLMessage();

			dstxPapdis.vwPapdisDataTable vwPapdis = new dstxPapdis.vwPapdisDataTable();


			PensionSyncSubmissionType enmPsSubmissionType = PensionSyncSubmissionType.MembershipAndContributions;

			try
			{
				// The test flag is passed through, so test mode always gets the fixed sandbox id
				// without an account lookup.
				blnReturn = GetIntermediaryId(vblnTestMode, ref strIntermediaryId);
				if (blnReturn == false)
				{
					clsBLLMessage objBLLMsg = new clsBLLMessage();
					objBLLMsg.MessageDescription = "An Intermediary account has not been created and is required prior to submission.";
					objBLLMsg.MessageLocation = "";
					objBLLMsg.MessageTitle = "Pension Submission Error";
					objBLLMsg.MessageType = clsEnum.enmMessageType.Critical;
					rlsBLLError.Add(objBLLMsg);
					blnReturn = false;
				}
				else
				{

					if (blnReturn == true)
					{ 
						// File type picks both the endpoint path and the submission type. For
						// example, PayPeriodContributions gives the contribution path and the
						// Contribution type. Any other type that is not membership, including the
						// combined one, keeps MembershipAndContributions and the combined path.
						if (vblnTestMode == true)
						{
							if (venmPensionFileType == PensionFileSubmissionType.PayPeriodMemberShip)
							{
								strURL = "https://sandboxapi.pensionsync.com/api/membermaintenance/";
								enmPsSubmissionType = PensionSyncSubmissionType.Membership;
							}
							else if (venmPensionFileType == PensionFileSubmissionType.PayPeriodContributions)
							{
								strURL = "https://sandboxapi.pensionsync.com/api/membercontribution/";
								enmPsSubmissionType = PensionSyncSubmissionType.Contribution;
							}
							else
							{
								strURL = "https://sandboxapi.pensionsync.com/api/membermaintenance_and_contributions/";
							}
						}
						else
						{
							if (venmPensionFileType == PensionFileSubmissionType.PayPeriodMemberShip)
							{
								strURL = "https://api.pensionsync.com/api/membermaintenance/";
								enmPsSubmissionType = PensionSyncSubmissionType.Membership;
							}
							else if (venmPensionFileType == PensionFileSubmissionType.PayPeriodContributions)
							{
								strURL = "https://api.pensionsync.com/api/membercontribution/";
								enmPsSubmissionType = PensionSyncSubmissionType.Contribution;
							}
							else
							{
								strURL = "https://api.pensionsync.com/api/membermaintenance_and_contributions/";
							}
						}

						// The submission type chosen above is recorded on the new row, as are the
						// destination and the URL.
						blnReturn = CreatePensionSyncTransaction(venmPensionSyncDestination, venmPensionFileType, enmPsSubmissionType, strURL, ref drwPensionSyncTransaction);

						// Period and frequency are stamped on the row before the send, so the
						// later save stores them.
						drwPensionSyncTransaction.lngFKLUPayFrequency = vintFKLUPayFrequency;
						drwPensionSyncTransaction.lngTaxPeriod = vintPayPeriod;

						if (objCompany.GetCompanyRow(vintPKCompany, ref tblCompany))
						{
							dtmCompanyStagingDate = tblCompany[0].dtmDutyStart;
							// If the company row is missing, the send is skipped and blnReturn
							// keeps the CreatePensionSyncTransaction result.
							blnReturn = SubmitPASSToPensionSync(vintPayPeriod, vintPKCompany, vintFKLUPayFrequency, vintBeneficiary, venmPensionFileType, venmPensionSyncDestination, strIntermediaryId, vblnDoNotDeliver, strURL, drwPensionSyncTransaction.strDocumentId, vintPKPensionFund, "Company: " + tblCompany[0].strCompanyName, ref strBodyAndUrl, ref strResponse, ref rlsBLLError, ref vwPapdis);
						}

						if (blnReturn == true)
						{
							// The response is deserialised before the transaction is saved, so an
							// unreadable response throws before any row is written.
							XmlSerializer objMemberAndContributionSerializer = new XmlSerializer(typeof(clsPensionSyncMemberAndContributionResponse));
							using (TextReader tr = new StringReader(strResponse))
							{
								objPsMACResponse = (clsPensionSyncMemberAndContributionResponse)objMemberAndContributionSerializer.Deserialize(tr);
							}

							// A failed save returns at once. Leaver marking, pay-link records and
							// audit are then all skipped.
							blnReturn = SavePensionSyncTransaction(vintPKCompany, ref rintPKPensionSyncTransaction, ref drwPensionSyncTransaction, ref rlsBLLError);
							if (blnReturn == false)
							{
								return false;
							}

							// A false result here is kept by the later assignments to blnReturn.
							blnReturn = SetLeaverSubmissionTransactionId(rintPKPensionSyncTransaction, vwPapdis, ref rlsBLLError);

							// From and to are both vintPayPeriod, so the filter covers this single
							// period for the given company, frequency, beneficiary and fund.
							clsPapdisFilters objFilterRecord = new clsPapdisFilters(vintPKCompany, vintFKLUPayFrequency, vintPayPeriod, vintPayPeriod, vintBeneficiary, vintPKPensionFund);

							// The membership and contribution status is updated only when the
							// pay-link save succeeds and the response shows 100 percent, status
							// Completed and stage Delivery. For example, a response with 100
							// percent, Completed, but stage Validation leaves the status
							// unchanged.
							if (SavePayLinkRecord(vwPapdis, objFilterRecord, drwPensionSyncTransaction, venmPensionSyncDestination, ref rlsBLLError) == true)
							{
								if (objPsMACResponse.intPercentageCompletion == 100 && objPsMACResponse.strStatus == "Completed" && objPsMACResponse.strStage == "Delivery")
								{
									UpdateMembershipAndContributionStatus(drwPensionSyncTransaction.lngPKPensionSyncTransaction, enmPsSubmissionType, ref rlsBLLError);
								}
							}
							else
							{
								// A failed pay-link save is carried forward as false; the audit
								// and transaction update still run.
								blnReturn = false;
							}

							//Store XML
							objAudit.StorePensionSyncXML(tblCompany[0].strCompanyName, enmPsSubmissionType, "", vintPayPeriod, SubmissionStatus.Successful, false, rintPKPensionSyncTransaction, strBodyAndUrl, ref strErrorMessage, ref objMessages);
							// The conversion call sits left of &&, so it always runs, and any
							// earlier false in blnReturn is kept.
							blnReturn = objBLLMessage.ConvertSharedMessageToBLLMessage(objMessages, ref rlsBLLError) && blnReturn;


							rstrJobId = objPsMACResponse.strJobId;
							drwPensionSyncTransaction.strJobId = rstrJobId;
							// Likewise, the transaction update always runs, with the job id
							// already set on the row, and it cannot turn an earlier false into
							// true.
							blnReturn = UpdatePensionSyncTransaction(drwPensionSyncTransaction, objPsMACResponse, ref rlsBLLError) && blnReturn;
						}
						else
						{
							//Update transaction table with any possible job ids that were returned.
							if (UpdatePensionSyncTransaction(drwPensionSyncTransaction, objPsMACResponse, ref rlsBLLError) == true)
							{
								SavePayLinkRecord(vwPapdis, drwPensionSyncTransaction, venmPensionSyncDestination, ref rlsBLLError);
							}
							//Log Response
							if (strBodyAndUrl != "")
							{
								if (objCompany.GetCompanyRow(vintPKCompany, ref tblCompany))
								{
									// Logged as Failed with this pay period and the
									// caller-supplied transaction key, because no save has
									// happened on this path.
									objAudit.StorePensionSyncXML(tblCompany[0].strCompanyName, enmPsSubmissionType, "", vintPayPeriod, SubmissionStatus.Failed, false, rintPKPensionSyncTransaction, strBodyAndUrl, ref strErrorMessage, ref objMessages);
									objBLLMessage.ConvertSharedMessageToBLLMessage(objMessages, ref rlsBLLError);
								}
							}
						}
					}
				}
			}
			catch (Exception exc)
			{
				blnReturn = false;
				throw exc;
			}
			return blnReturn;
		}

		/// <summary>
		/// Returns true only when the destination is End_User_PensionPlan and the leave date is
		/// later than the default column date. Any other destination always gives false.
		/// </summary>
		public bool IsLeaverWhoHasNotBeenSubmittedToPensionSync(PensionSyncDestination venmDestination, DateTime vdtmLeaveDate, bool blnLeaverSubmittedToPensionSync)
		{
			bool blnResult = false;
			try
			{
				if (venmDestination == PensionSyncDestination.End_User_PensionPlan)
				{
					if ((vdtmLeaveDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE))
					{
						// blnResult is still false at this point, so this branch always sets it to
						// true.
						if (!(blnResult))
						{
							blnResult = true;
						}
					}
				}

			}
			catch (Exception exc)
			{
				throw exc;
			}
			return blnResult;
		}

		/// <summary>
		/// For each PAPDIS row whose leave date is past the default and whose leaver-submitted flag
		/// is false, stores the transaction key against that employee. An empty table returns true.
		/// </summary>
		public bool SetLeaverSubmissionTransactionId(int vintPKPensionSyncTranction, DORVAVO.Datasets.Extended.dstxPapdis.vwPapdisDataTable vdtPapdis, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnResult = true;
			try
			{
				foreach (dstxPapdis.vwPapdisRow vwRow in vdtPapdis.Rows)
				{
					if ((vwRow.dtmLeaveDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE) && !(vwRow.blnLeaverSubmittedToPensionSync))
					{
						// A failure does not stop the loop, so every qualifying leaver is
						// attempted. One failure makes the whole result false.
						if (!(SetTransactionIdInLeaverRecord(vwRow.lngPKEmployee, vintPKPensionSyncTranction, ref rlsBLLMessage)))
						{
							blnResult = false;
						}
					}
				}
			}
			catch (Exception exc)
			{
				// Exceptions from the row loop are rethrown to the submit method.
				throw exc;
			}
			return blnResult;
		}
	}
}
