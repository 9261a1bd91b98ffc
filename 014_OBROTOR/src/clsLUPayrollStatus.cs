/*
 * Business-layer wrapper for the payroll status lookup table: each method creates a
 * clsDALLUPayrollStatus, forwards to it and returns its bool. Inserts and updates are gated by
 * clsLUPayrollStatusValidate. SaveRow picks between them by primary key and goes through this
 * class's own InsertRow and UpdateRow, so saving is validated too. Write methods come in pairs,
 * the second forwarding a caller's SqlConnection and SqlTransaction. Lookups are by key, for all
 * rows, by the lngenm value and by status name, and exceptions are rethrown to the caller.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;


namespace BRASAVEL
{
/// <summary>
/// Summary description for clsLUPayrollStatus
/// </summary>
public class clsLUPayrollStatus
{
	/// <summary>
	/// Fills a row the caller has already created with neutral values: sort order 0, not
	/// modifiable, an empty name and lngenm 0.
	/// </summary>
	public bool SetRowDefaults(ref dstLUPayrollStatus.tblLUPayrollStatusRow rdrLUPayrollStatus) 
    {
        bool blnRetValue = true;
        try
        {
            // Setting these through the typed properties replaces any DBNull, so reading these
            // four fields afterwards cannot raise StrongTypingException.
            rdrLUPayrollStatus.lngSortOrder = 0;
            rdrLUPayrollStatus.blnModifiable = false;
            rdrLUPayrollStatus.strPayrollStatus =  "";
            rdrLUPayrollStatus.lngenm = 0;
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
    /// Loads the status row with key vintPK into the caller's table.
    /// </summary>
    public bool GetLUPayrollStatusRow(int vintPK, ref dstLUPayrollStatus.tblLUPayrollStatusDataTable rdtLUPayrollStatus)
    {
        bool blnRetValue = true;
        clsDALLUPayrollStatus objDALLUPayrollStatus = new clsDALLUPayrollStatus();
        try
        {
            blnRetValue = objDALLUPayrollStatus.SelectRow(vintPK, ref rdtLUPayrollStatus);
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
    /// Loads every row that SelectRows returns; no filter is applied here.
    /// </summary>
    public bool GetLUPayrollStatusRows(ref dstLUPayrollStatus.tblLUPayrollStatusDataTable rdtLUPayrollStatus)
    {
        bool blnRetValue = true;
        clsDALLUPayrollStatus objDALLUPayrollStatus = new clsDALLUPayrollStatus();
        try
        {
            blnRetValue = objDALLUPayrollStatus.SelectRows(ref rdtLUPayrollStatus);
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
    /// Deletes one status row by key, with no validation or dependency check in this layer.
    /// </summary>
    public bool DeleteLUPayrollStatusRow(int vintPK)
    {
        bool blnRetValue = true;
        clsDALLUPayrollStatus objDALLUPayrollStatus = new clsDALLUPayrollStatus();
        try
        {
            blnRetValue = objDALLUPayrollStatus.DeleteRow(vintPK);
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
    /// Deletes through DeleteRows, which takes no key.
    /// </summary>
    public bool DeleteLUPayrollStatusRows()
    {
        bool blnRetValue = true;
        clsDALLUPayrollStatus objDALLUPayrollStatus = new clsDALLUPayrollStatus();
        try
        {
            blnRetValue = objDALLUPayrollStatus.DeleteRows();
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
    /// Validation gate: on rejection the DAL is skipped, false is returned and
    /// rintPKRowJustInserted keeps the caller's value.
    /// </summary>
    public bool InsertRow(dstLUPayrollStatus.tblLUPayrollStatusRow vdrLUPayrollStatus, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
    {
        bool blnRetValue = true;
        clsDALLUPayrollStatus objDALLUPayrollStatus = new clsDALLUPayrollStatus();
        clsLUPayrollStatusValidate objValidate = new clsLUPayrollStatusValidate();

        try
        {
            if (objValidate.ValidateLUPayrollStatus(vdrLUPayrollStatus, ref rlsBLLMessage))
            {
                blnRetValue = objDALLUPayrollStatus.InsertRow(vdrLUPayrollStatus, ref rintPKRowJustInserted);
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
    /// Transactional twin of InsertRow; the caller's connection and transaction are forwarded only
    /// when validation passes.
    /// </summary>
    public bool InsertRow(dstLUPayrollStatus.tblLUPayrollStatusRow vdrLUPayrollStatus, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
        bool blnRetValue = true;
        clsDALLUPayrollStatus objDALLUPayrollStatus = new clsDALLUPayrollStatus();
        clsLUPayrollStatusValidate objValidate = new clsLUPayrollStatusValidate();

        try
        {
            if (objValidate.ValidateLUPayrollStatus(vdrLUPayrollStatus, ref rlsBLLMessage))
            {
                blnRetValue = objDALLUPayrollStatus.InsertRow(vdrLUPayrollStatus, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
    /// Same validation gate, then an update of the row that vdrLUPayrollStatus carries.
    /// </summary>
    public bool UpdateRow(dstLUPayrollStatus.tblLUPayrollStatusRow vdrLUPayrollStatus, ref List<clsBLLMessage> rlsBLLMessage)
    {
        bool blnRetValue = true;
        clsDALLUPayrollStatus objDALLUPayrollStatus = new clsDALLUPayrollStatus();
        clsLUPayrollStatusValidate objValidate = new clsLUPayrollStatusValidate();

        try
        {
            if (objValidate.ValidateLUPayrollStatus(vdrLUPayrollStatus, ref rlsBLLMessage))
            {
                blnRetValue = objDALLUPayrollStatus.UpdateRow(vdrLUPayrollStatus);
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
    /// Transactional twin of UpdateRow.
    /// </summary>
    public bool UpdateRow(dstLUPayrollStatus.tblLUPayrollStatusRow vdrLUPayrollStatus, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn , ref SqlTransaction rtrn)
    {
        bool blnRetValue = true;
        clsDALLUPayrollStatus objDALLUPayrollStatus = new clsDALLUPayrollStatus();
        clsLUPayrollStatusValidate objValidate = new clsLUPayrollStatusValidate();

        try
        {
            if (objValidate.ValidateLUPayrollStatus(vdrLUPayrollStatus, ref rlsBLLMessage))
            {
                blnRetValue = objDALLUPayrollStatus.UpdateRow(vdrLUPayrollStatus,ref rcnn,ref rtrn);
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
    /// Because both branches call this class's validating methods, a rejected row returns false
    /// with the validator's messages in rlsBLLMessage and nothing is sent to the DAL.
    /// </summary>
    public bool SaveRow(dstLUPayrollStatus.tblLUPayrollStatusRow vdrLUPayrollStatus, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
    {
        bool blnRetValue = true;

        try
        {
            // Key 3 goes to UpdateRow and rintPKRowJustInserted stays as passed; key 0 or a
            // negative key goes to InsertRow, which hands that ref int to the DAL.
            if (vdrLUPayrollStatus.lngPKLUPayrollStatus > 0)
            {
                blnRetValue = UpdateRow(vdrLUPayrollStatus, ref rlsBLLMessage);
            }
            else //insert
            {
                blnRetValue = InsertRow(vdrLUPayrollStatus, ref rintPKRowJustInserted, ref rlsBLLMessage);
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
    /// Transactional twin of SaveRow; the branch choice is the same and the connection and
    /// transaction reach whichever method runs.
    /// </summary>
    public bool SaveRow(dstLUPayrollStatus.tblLUPayrollStatusRow vdrLUPayrollStatus, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
        bool blnRetValue = true;

        try
        {
            if (vdrLUPayrollStatus.lngPKLUPayrollStatus > 0)
            {
                blnRetValue = UpdateRow(vdrLUPayrollStatus, ref rlsBLLMessage, ref rcnn, ref rtrn);
            }
            else //insert
            {
                blnRetValue = InsertRow(vdrLUPayrollStatus, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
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
    /// Passes venm to SelectByEnumlngenm and returns its rows in rdtLUPayrollStatus; lngenm is the
    /// column SetRowDefaults sets to 0.
    /// </summary>
    public bool GetRowsByEnumlngenm(int venm, ref dstLUPayrollStatus.tblLUPayrollStatusDataTable rdtLUPayrollStatus)
    {
	    bool blnRetValue = true;
	    clsDALLUPayrollStatus objDALLUPayrollStatus = new clsDALLUPayrollStatus();

	    try
	    {
		    blnRetValue = objDALLUPayrollStatus.SelectByEnumlngenm(venm, ref rdtLUPayrollStatus);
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
    /// Resolves a status name to its key. The DAL fills the caller's table for vstrPayrollStatus,
    /// and on success the first row's key is copied into rlngPKLUPayrollStatus.
    /// </summary>
    public bool GetPKFromPayrollStatusName(ref dstLUPayrollStatus.tblLUPayrollStatusDataTable rdtLUPayrollStatus,
                                                    string vstrPayrollStatus,
                                               ref int rlngPKLUPayrollStatus)
    {
	    bool blnRetValue = true;
	    clsDALLUPayrollStatus objDALLUPayrollStatus = new clsDALLUPayrollStatus();

	    try
	    {
            blnRetValue = objDALLUPayrollStatus.SelectPKFromPayrollStatus(ref rdtLUPayrollStatus,
                                                                                 vstrPayrollStatus);
            // On false the ref key keeps whatever the caller passed, so presetting it, for example
            // to 0, separates a miss from a hit.
            if (blnRetValue)
            {
                dstLUPayrollStatus.tblLUPayrollStatusRow drLUPayrollStatus;
                // Rows[0] is read without a count check, so a true result with an empty table
                // throws IndexOutOfRangeException, which is rethrown. If several rows share the
                // name, the first one wins.
                drLUPayrollStatus = (dstLUPayrollStatus.tblLUPayrollStatusRow)rdtLUPayrollStatus.Rows[0];
                rlngPKLUPayrollStatus = drLUPayrollStatus.lngPKLUPayrollStatus;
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

}
}
