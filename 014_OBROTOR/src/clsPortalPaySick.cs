/*
 * Reads the vwPortalPaySick view through a new clsDALPortalPaySick on each call, and turns a
 * portal row into a tblPaySick row that it saves in its own transaction. SavePortalPaySick either
 * loads the existing PaySick row or builds a new one and applies SetDefaultsForNewPaySick. It then
 * calls TransferPortalPaySickToPaySick and hands the row to clsPaySick.SaveRow on the same
 * connection and transaction.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;
using OBROTOR;
using DraleRix;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Extended;
using QPAYE1617;
using QPAYE1617.Datasets.Extended;
using QPAYE1617.Datasets.Standard;

namespace OBROTOR
{
	public class clsPortalPaySick
	{
		public bool GetPortalPaySickRow(int vintPK,
									  ref dstxPortalPaySick.vwPortalPaySickDataTable rdtPortalPaySick)
		{
			bool blnReturn = true;
			clsDALPortalPaySick objDALPortalPaySick = new clsDALPortalPaySick();

			try
			{
				blnReturn = objDALPortalPaySick.SelectRow(vintPK, ref rdtPortalPaySick);
			}
			catch (SqlException exo)
			{
				blnReturn = false;
				throw exo;
			}
			catch (Exception eo)
			{
				blnReturn = false;
				throw eo;
			}
			return blnReturn;
		}
		public bool GetPortalPaySickRowByPay(int vintFK,
											ref dstxPortalPaySick.vwPortalPaySickDataTable rdtPortalPaySick)
		{
			bool blnReturn = true;
			clsDALPortalPaySick objDALPortalPaySick = new clsDALPortalPaySick();

			try
			{
				blnReturn = objDALPortalPaySick.SelectRowByPay(vintFK, ref rdtPortalPaySick);
			}
			catch (SqlException exo)
			{
				blnReturn = false;
				throw exo;
			}
			catch (Exception eo)
			{
				blnReturn = false;
				throw eo;
			}
			return blnReturn;
		}

		public bool GetPortalPaySickRows(ref dstxPortalPaySick.vwPortalPaySickDataTable rdtPortalPaySick)
		{
			bool blnReturn = true;
			clsDALPortalPaySick objDALPortalPaySick = new clsDALPortalPaySick();

			try
			{
				blnReturn = objDALPortalPaySick.SelectRows(ref rdtPortalPaySick);
			}
			catch (SqlException exo)
			{
				blnReturn = false;
				throw exo;
			}
			catch (Exception eo)
			{
				blnReturn = false;
				throw eo;
			}
			return blnReturn;
		}


		/// <summary>
		/// The try block is empty, so this returns true and leaves both rows unchanged. Both rows
		/// are passed by ref, so any change made to rdrPaySick would be what SavePortalPaySick
		/// saves.
		/// </summary>
		public bool TransferPortalPaySickToPaySick(ref dstxPortalPaySick.vwPortalPaySickRow rdrPaySickPortal,
												   ref dstPaySick.tblPaySickRow rdrPaySick)
		{
			bool blnReturn = true;

			try
			{

			}
			catch (SqlException exc)
			{
				blnReturn = false;
				throw exc;
			}
			catch (Exception ec)
			{
				blnReturn = false;
				throw ec;
			}

			return blnReturn;
		}


		public bool SavePortalPaySick(dstxPortalPaySick.vwPortalPaySickRow vdrPortalPaySick, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnReturn = true;
			clsDALPaySick objDALPaySick = new clsDALPaySick();
			clsPaySick objPaySick = new clsPaySick();
			clsConnection objConnectionString = new clsConnection();
			dstPaySick.tblPaySickDataTable dtPaySick = new dstPaySick.tblPaySickDataTable();
			dstPaySick.tblPaySickRow drPaySick;
			string strConnection = "";
			SqlTransaction trn = null;
			int intRowNumber = 0;
			int intPaySickPK = 0;

			try
			{
				// The connection string comes back through the ref argument. One connection and
				// one transaction are then opened for the whole save.
				objConnectionString.GetConnectionString(ref strConnection);

				SqlConnection cnn = new SqlConnection(strConnection);
				SqlCommand cmd = cnn.CreateCommand();
				cnn.Open();
				trn = cnn.BeginTransaction();
				cmd.Transaction = trn;

				// A positive lngPKPaySick means an existing row is updated, while zero or a
				// negative value means a new row is added. For example, 42 loads PaySick row 42,
				// and 0 builds a new row.
				if (vdrPortalPaySick.lngPKPaySick > 0)
				{
					//Get PaySick row to update
					intPaySickPK = vdrPortalPaySick.lngPKPaySick;
					objPaySick.GetPaySickRow(intPaySickPK, ref dtPaySick);
					// The first row of the lookup is taken. If no row came back, the indexer
					// throws, the catch rolls back the transaction, and the exception reaches the
					// caller.
					drPaySick = (dstPaySick.tblPaySickRow)dtPaySick.Rows[0];

					//Tranfer from PortalPaySick to PaySick
					blnReturn = TransferPortalPaySickToPaySick(ref vdrPortalPaySick, ref drPaySick);
				}
				else//Adding
				{
					// NewRow gives a row with the table's schema but does not add it to dtPaySick;
					// SaveRow receives the row itself.
					drPaySick = (dstPaySick.tblPaySickRow)dtPaySick.NewRow();

					//Get PaySick default settings
					SetDefaultsForNewPaySick(ref drPaySick);

					//Tranfer from PortalPaySick to PaySick
					blnReturn = TransferPortalPaySickToPaySick(ref vdrPortalPaySick, ref drPaySick);
				}

				// The transaction is committed only when SaveRow reports success, and a false
				// result from SaveRow rolls it back.
				if (blnReturn)
				{
					if (objPaySick.SaveRow(drPaySick, ref intRowNumber, ref rlsBLLMessage, ref cnn, ref trn))
					{
						trn.Commit();
						blnReturn = true;
					}
					else
					{
						trn.Rollback();
						blnReturn = false;
					}
				}
				cnn.Close();
			}
			catch (SqlException exc)
			{
				// trn is still null if the failure came before BeginTransaction, for example while
				// getting the connection string or opening the connection, so there is nothing to
				// roll back.
				if (trn != null)
					trn.Rollback();
				blnReturn = false;
				throw exc;
			}
			catch (Exception ec)
			{
				if (trn != null)
					trn.Rollback();
				blnReturn = false;
				throw ec;
			}
			finally
			{
			}
			return blnReturn;
		}


		/// <summary>
		/// This is the hook for new-row defaults. Its try block is empty, so it returns true and
		/// leaves rdrPaySick unchanged.
		/// </summary>
		public bool SetDefaultsForNewPaySick(ref dstPaySick.tblPaySickRow rdrPaySick)
		{
			bool blnReturn = true;

			try
			{


			}
			catch (SqlException exo)
			{
				throw exo;
			}
			catch (Exception exo)
			{
				throw exo;
			}
			return blnReturn;
		}
	}
}
