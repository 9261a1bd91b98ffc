/*
 * Business-layer wrapper over the general ledger data-access class: each method creates a fresh
 * clsDALGeneralLedger, forwards to the matching select, insert, update or delete, and returns that
 * call's bool. InsertRow and UpdateRow pass the row through clsGeneralLedgerValidate first and
 * return false without touching the DAL when it rejects the row. Write methods come in pairs: one
 * passes no connection to the DAL, and the other forwards a caller's SqlConnection and
 * SqlTransaction by ref. SQL and other exceptions are rethrown, so a false result reports a
 * rejected or unsuccessful operation, not an error.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;


namespace BRASAVEL
{
/// <summary>
/// Summary description for clsGeneralLedger
/// </summary>
public class clsGeneralLedger
{
    /// <summary>
    /// Creates a company's placeholder ledger entry: a row linked to vintFKCompany with description
    /// "(None)", inserted without validation; the new key comes back through rintPKRowJustInserted.
    /// </summary>
    public bool InsertNoneRow(int vintFKCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
    {
        bool blnRetValue = true;

        // The typed table only supplies a row with the right columns; the row from NewRow is never
        // added to it, so the DAL receives a detached row.
        dstGeneralLedger.tblGeneralLedgerDataTable dtGeneralLedger = new dstGeneralLedger.tblGeneralLedgerDataTable();
        dstGeneralLedger.tblGeneralLedgerRow drGeneralLedger;

        clsDALGeneralLedger objDALGeneralLedger = new clsDALGeneralLedger();

        try
        {
            drGeneralLedger = (dstGeneralLedger.tblGeneralLedgerRow)dtGeneralLedger.NewRow();

            // Only the company key and description are set; the other columns keep whatever the
            // typed table gives a new row.
            drGeneralLedger.lngFKCompany = vintFKCompany;
            drGeneralLedger.strGLDescription = "(None)";

            blnRetValue = objDALGeneralLedger.InsertRow(drGeneralLedger, ref rintPKRowJustInserted);
        }
        catch (SqlException e)
        {
            blnRetValue = false;
            throw (e);
        }
        catch (Exception e)
        {
            blnRetValue = false;
            throw (e);
        }
        return blnRetValue;
    }

    
    /// <summary>
    /// Same placeholder insert, but the caller's connection and transaction are handed to the DAL,
    /// so this write is made on them instead of without them.
    /// </summary>
    public bool InsertNoneRow(int vintFKCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
        bool blnRetValue = true;

        dstGeneralLedger.tblGeneralLedgerDataTable dtGeneralLedger = new dstGeneralLedger.tblGeneralLedgerDataTable();
        dstGeneralLedger.tblGeneralLedgerRow drGeneralLedger;

        clsDALGeneralLedger objDALGeneralLedger = new clsDALGeneralLedger();

        try
        {
            drGeneralLedger = (dstGeneralLedger.tblGeneralLedgerRow)dtGeneralLedger.NewRow();
            
            drGeneralLedger.lngFKCompany = vintFKCompany;
            drGeneralLedger.strGLDescription = "(None)";

            blnRetValue = objDALGeneralLedger.InsertRow(drGeneralLedger, ref rintPKRowJustInserted,ref rcnn,ref rtrn);
        }
        catch (SqlException e)
        {
            blnRetValue = false;
            throw (e);
        }
        catch (Exception e)
        {
            blnRetValue = false;
            throw (e);
        }
        return blnRetValue;
    }


    /// <summary>
    /// Fills rdtGeneralLedger with the company's rows as chosen by SelectNoneByFKCompany and
    /// returns that call's success flag.
    /// </summary>
    public bool GetNoneByFKCompany(int vintFK, ref dstGeneralLedger.tblGeneralLedgerDataTable rdtGeneralLedger)
    {	
	    bool blnRetValue = true;
	    clsDALGeneralLedger objDALGeneralLedger = new clsDALGeneralLedger();
	    try
	    {
		    blnRetValue = objDALGeneralLedger.SelectNoneByFKCompany(vintFK,ref rdtGeneralLedger);
	    }
	    catch (SqlException e)
	    {
		    blnRetValue = false;
		    throw (e);
	    }
	    catch (Exception e)
	    {
		    blnRetValue = false;
		    throw (e);
	    }
	    return blnRetValue;
    }

    /// <summary>
    /// Static shortcut that returns just the key of the company's placeholder row, or 0 when the
    /// lookup returns false.
    /// </summary>
    public static int GetNoneByFKCompany(int vintFK)
    {	
	    int intRetValue = 0;
	    clsDALGeneralLedger objDALGeneralLedger = new clsDALGeneralLedger();
        dstGeneralLedger.tblGeneralLedgerDataTable dt = new dstGeneralLedger.tblGeneralLedgerDataTable();
	    try
	    {
            if (objDALGeneralLedger.SelectNoneByFKCompany(vintFK, ref dt))
            {
                // The first row's key is taken. A true result must therefore come with at least
                // one row, because indexing an empty typed table throws IndexOutOfRangeException,
                // which the general catch rethrows.
                intRetValue = dt[0].lngPKGeneralLedger;
            }
	    }
	    catch (SqlException e)
	    {
		    throw (e);
	    }
	    catch (Exception e)
	    {
		    throw (e);
	    }
	    return intRetValue;
    }

    /// <summary>
    /// Loads the row whose key is vintPK into the caller's table; there is no validation on read
    /// paths.
    /// </summary>
    public bool GetGeneralLedgerRow(int vintPK, ref dstGeneralLedger.tblGeneralLedgerDataTable rdtGeneralLedger)
    {
	    bool blnRetValue = true;
	    clsDALGeneralLedger objDALGeneralLedger = new clsDALGeneralLedger();
	    try
	    {
		    blnRetValue = objDALGeneralLedger.SelectRow(vintPK, ref rdtGeneralLedger);
	    }
	    catch (SqlException e)
	    {
		    blnRetValue = false;
		    throw (e);
	    }
	    catch (Exception e)
	    {
		    blnRetValue = false;
		    throw (e);
	    }
	    return blnRetValue;
    }

    /// <summary>
    /// Loads general ledger rows through SelectRows, which takes no company key.
    /// </summary>
    public bool GetGeneralLedgerRows(ref dstGeneralLedger.tblGeneralLedgerDataTable rdtGeneralLedger)
    {
	    bool blnRetValue = true;
	    clsDALGeneralLedger objDALGeneralLedger = new clsDALGeneralLedger();
	    try
	    {
		    blnRetValue = objDALGeneralLedger.SelectRows(ref rdtGeneralLedger);
	    }
	    catch (SqlException e)
	    {
		    blnRetValue = false;
		    throw (e);
	    }
	    catch (Exception e)
	    {
		    blnRetValue = false;
		    throw (e);
	    }
	    return blnRetValue;
    }
    
    /// <summary>
    /// Deletes by primary key. The result is whatever the DAL reports; nothing here checks for
    /// dependent rows.
    /// </summary>
    public bool DeleteGeneralLedgerRow(int vintPK)
    {
	    bool blnRetValue = true;
	    clsDALGeneralLedger objDALGeneralLedger = new clsDALGeneralLedger();
	    try
	    {
		    blnRetValue = objDALGeneralLedger.DeleteRow(vintPK);
	    }
	    catch (SqlException e)
	    {
		    blnRetValue = false;
		    throw (e);
	    }
	    catch (Exception e)
	    {
		    blnRetValue = false;
		    throw (e);
	    }
	    return blnRetValue;
    }

    /// <summary>
    /// Deletes through DeleteRows, which takes no key and no company argument, unlike
    /// DeleteRowsByFKCompany.
    /// </summary>
    public bool DeleteGeneralLedgerRows()
    {
	    bool blnRetValue = true;
	    clsDALGeneralLedger objDALGeneralLedger = new clsDALGeneralLedger();
	    try
	    {
		    blnRetValue = objDALGeneralLedger.DeleteRows();
	    }
	    catch (SqlException e)
	    {
		    blnRetValue = false;
		    throw (e);
	    }
	    catch (Exception e)
	    {
		    blnRetValue = false;
		    throw (e);
	    }
	    return blnRetValue;
    }
    
    /// <summary>
    /// Validation runs first. On rejection the DAL is not called, false is returned and
    /// rintPKRowJustInserted keeps the value the caller passed.
    /// </summary>
    public bool InsertRow(dstGeneralLedger.tblGeneralLedgerRow vdrGeneralLedger, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
    {
	    bool blnRetValue = true;
	    clsDALGeneralLedger objDALGeneralLedger = new clsDALGeneralLedger();
		clsGeneralLedgerValidate objValidate = new clsGeneralLedgerValidate();	
         
		try
		{
			// The validator receives the caller's list by ref, so any messages it adds are visible
			// to the caller after a false result.
			if (objValidate.ValidateGeneralLedger(vdrGeneralLedger, ref rlsBLLMessage))
			{
				blnRetValue = objDALGeneralLedger.InsertRow(vdrGeneralLedger, ref rintPKRowJustInserted);
			}
			else
			{
				blnRetValue = false;
			}
		}
		catch (SqlException e)
		{
			blnRetValue = false;
			throw (e);
		}
		catch (Exception e)
		{
			blnRetValue = false;
			throw (e);
		}
	    return blnRetValue;
    }


    /// <summary>
    /// Transactional twin of InsertRow: the validation gate is the same, and the caller's
    /// connection and transaction are forwarded to the DAL.
    /// </summary>
    public bool InsertRow(dstGeneralLedger.tblGeneralLedgerRow vdrGeneralLedger, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
	    bool blnRetValue = true;
	    clsDALGeneralLedger objDALGeneralLedger = new clsDALGeneralLedger();
		clsGeneralLedgerValidate objValidate = new clsGeneralLedgerValidate();	
         
		try
		{
			if (objValidate.ValidateGeneralLedger(vdrGeneralLedger, ref rlsBLLMessage))
			{
				blnRetValue = objDALGeneralLedger.InsertRow(vdrGeneralLedger, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
			}
			else
			{
				blnRetValue = false;
			}
		}
		catch (SqlException e)
		{
			blnRetValue = false;
			throw (e);
		}
		catch (Exception e)
		{
			blnRetValue = false;
			throw (e);
		}
	    return blnRetValue;
    }
    
    /// <summary>
    /// Same validation gate as InsertRow, then an update of the row that vdrGeneralLedger carries;
    /// no key is returned.
    /// </summary>
    public bool UpdateRow(dstGeneralLedger.tblGeneralLedgerRow vdrGeneralLedger, ref List<clsBLLMessage> rlsBLLMessage)
    {
	    bool blnRetValue = true;
	    clsDALGeneralLedger objDALGeneralLedger = new clsDALGeneralLedger();
		clsGeneralLedgerValidate objValidate = new clsGeneralLedgerValidate();	
         
		try
		{
			if (objValidate.ValidateGeneralLedger(vdrGeneralLedger, ref rlsBLLMessage))
			{
				blnRetValue = objDALGeneralLedger.UpdateRow(vdrGeneralLedger);
			}
			else
			{
				blnRetValue = false;
			}
		}
		catch (SqlException e)
		{
			blnRetValue = false;
			throw (e);
		}
		catch (Exception e)
		{
			blnRetValue = false;
			throw (e);
		}
	    return blnRetValue;
    }
    
    
    /// <summary>
    /// Transactional twin of UpdateRow, forwarding the caller's connection and transaction after
    /// validation.
    /// </summary>
    public bool UpdateRow(dstGeneralLedger.tblGeneralLedgerRow vdrGeneralLedger, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn , ref SqlTransaction rtrn)
    {
	    bool blnRetValue = true;
	    clsDALGeneralLedger objDALGeneralLedger = new clsDALGeneralLedger();
		clsGeneralLedgerValidate objValidate = new clsGeneralLedgerValidate();	
         
		try
		{
			if (objValidate.ValidateGeneralLedger(vdrGeneralLedger, ref rlsBLLMessage))
			{

				blnRetValue = objDALGeneralLedger.UpdateRow(vdrGeneralLedger,ref rcnn,ref rtrn);
			}
			else
			{
				blnRetValue = false;
			}
		}
		catch (SqlException e)
		{
			blnRetValue = false;
			throw (e);
		}
		catch (Exception e)
		{
			blnRetValue = false;
			throw (e);
		}
	    return blnRetValue;
    }

    
    /// <summary>
    /// Chooses insert or update from the primary key. Unlike InsertRow and UpdateRow, it calls the
    /// DAL directly, so clsGeneralLedgerValidate does not run and rlsBLLMessage is not passed on.
    /// </summary>
    public bool SaveRow(dstGeneralLedger.tblGeneralLedgerRow vdrGeneralLedger, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
    {
	    bool blnRetValue = true;
	    clsDALGeneralLedger objDALGeneralLedger = new clsDALGeneralLedger();
	    try
	    {
		    // A key above zero means an existing row. Key 17 is updated and rintPKRowJustInserted
		    // is left as passed, while key 0 or a negative key is sent to InsertRow along with
		    // that ref int.
		    if(vdrGeneralLedger.lngPKGeneralLedger > 0)
		    {
			    blnRetValue = objDALGeneralLedger.UpdateRow(vdrGeneralLedger);
		    }
		    else
		    {
			    blnRetValue = objDALGeneralLedger.InsertRow(vdrGeneralLedger, ref rintPKRowJustInserted);			
		    }
	    }
	    catch (SqlException e)
	    {
		    blnRetValue = false;
		    throw (e);
	    }
	    catch (Exception e)
	    {
		    blnRetValue = false;
		    throw (e);
	    }
	    return blnRetValue;
    }


    /// <summary>
    /// Transactional twin of SaveRow: the same key test, the same direct DAL calls without
    /// validation, and the caller's connection and transaction forwarded.
    /// </summary>
    public bool SaveRow(dstGeneralLedger.tblGeneralLedgerRow vdrGeneralLedger, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
	    bool blnRetValue = true;
	    clsDALGeneralLedger objDALGeneralLedger = new clsDALGeneralLedger();
	    try
	    {
		    if(vdrGeneralLedger.lngPKGeneralLedger > 0)
		    {
			    blnRetValue = objDALGeneralLedger.UpdateRow(vdrGeneralLedger, ref rcnn, ref rtrn);
		    }
		    else
		    {
                blnRetValue = objDALGeneralLedger.InsertRow(vdrGeneralLedger, ref rintPKRowJustInserted, ref rcnn, ref rtrn);			
		    }
	    }
	    catch (SqlException e)
	    {
		    blnRetValue = false;
		    throw (e);
	    }
	    catch (Exception e)
	    {
		    blnRetValue = false;
		    throw (e);
	    }
	    return blnRetValue;
    }
    
    /// <summary>
    /// Loads the ledger rows that SelectByFKCompany returns for company vintFK.
    /// </summary>
    public bool GetRowsByFKCompany(int vintFK, ref dstGeneralLedger.tblGeneralLedgerDataTable rdtGeneralLedger)
    {	
	    bool blnRetValue = true;
	    clsDALGeneralLedger objDALGeneralLedger = new clsDALGeneralLedger();
	    try
	    {
		    blnRetValue = objDALGeneralLedger.SelectByFKCompany(vintFK,ref rdtGeneralLedger);
	    }
	    catch (SqlException e)
	    {
		    blnRetValue = false;
		    throw (e);
	    }
	    catch (Exception e)
	    {
		    blnRetValue = false;
		    throw (e);
	    }
	    return blnRetValue;
    }
   
    /// <summary>
    /// Deletes the ledger rows of company vintFK in one DAL call; no connection or transaction
    /// argument exists for this operation.
    /// </summary>
    public bool DeleteRowsByFKCompany(int vintFK)
    {	
	    bool blnRetValue = true;
	    clsDALGeneralLedger objDALGeneralLedger = new clsDALGeneralLedger();
	    try
	    {
		    blnRetValue = objDALGeneralLedger.DeleteByFKCompany(vintFK);
	    }
	    catch (SqlException e)
	    {
		    blnRetValue = false;
		    throw (e);
	    }
	    catch (Exception e)
	    {
		    blnRetValue = false;
		    throw (e);
	    }
	    return blnRetValue;
    }
   

}
}
