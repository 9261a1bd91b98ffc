/*
 * Business-layer wrapper around clsDALLUSender for the sender lookup table. Each method builds a
 * fresh data-access object, forwards the call and returns its boolean result, so no state is
 * shared between calls. InsertRow and UpdateRow check the row with clsLUSenderValidate before
 * writing. SaveRow picks update or insert from the row's key but calls the data-access object
 * directly. Write methods come in pairs, one of which runs on a connection and transaction owned
 * by the caller.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;

using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
  public class clsLUSender
  {
    /// <summary>
    /// Finds a sender's key by name; rlngPKLUSender is assigned only when the select reports
    /// success.
    /// </summary>
    public bool GetPKFromSenderName(ref dstLUSender.tblLUSenderDataTable rdtLUSender, string vstrSender, ref int rlngPKLUSender)
    {
      bool retValue = true;
      clsDALLUSender objLUSender = new clsDALLUSender();
      try
      {
        retValue = objLUSender.SelectPKFromSender(ref rdtLUSender, vstrSender);
        if (retValue)
        {
          // Reads only the first returned row, so duplicates by name yield the first key, and an
          // empty table here would make Rows[0] throw.
          dstLUSender.tblLUSenderRow drLUSender = (dstLUSender.tblLUSenderRow)rdtLUSender.Rows[0];
          rlngPKLUSender = drLUSender.lngPKLUSender;
        }
      }
      catch (SqlException SQLex)
      {
        // Setting false and then rethrowing means the exception, not a false result, reaches the
        // caller.
        retValue = false;
        throw SQLex;
      }
      catch (Exception ex)
      {
        retValue = false;
        throw ex;
      }
      return retValue;
    }
    /************ CRUD *********************************************************/
    public bool GetLUSenderRow(int vintPK, ref dstLUSender.tblLUSenderDataTable rdtLUSender)
    {
      bool retValue = true;
      clsDALLUSender objLUSender = new clsDALLUSender();
      try
      {
        // Fills the caller's table with the row keyed by vintPK.
        retValue = objLUSender.SelectRow(vintPK, ref rdtLUSender);
      }
      catch (SqlException SQLex)
      {
        retValue = false;
        throw SQLex;
      }
      catch (Exception ex)
      {
        retValue = false;
        throw ex;
      }
      return retValue;
    }
    public bool GetLUSenderRows(ref dstLUSender.tblLUSenderDataTable rdtLUSender)
    {
      bool retValue = true;
      clsDALLUSender objLUSender = new clsDALLUSender();
      try
      {
        retValue = objLUSender.SelectRows(ref rdtLUSender);
      }
      catch (SqlException SQLex)
      {
        retValue = false;
        throw SQLex;
      }
      catch (Exception ex)
      {
        retValue = false;
        throw ex;
      }
      return retValue;
    }
    public bool DeleteLUSenderRow(int vintPK)
    {
      bool retValue = true;
      clsDALLUSender objLUSender = new clsDALLUSender();
      try
      {
        // Deletes one sender by key and passes the data layer's result straight back.
        retValue = objLUSender.DeleteRow(vintPK);
      }
      catch (SqlException SQLex)
      {
        retValue = false;
        throw SQLex;
      }
      catch (Exception ex)
      {
        retValue = false;
        throw ex;
      }
      return retValue;
    }
    public bool DeleteLUSenderRows()
    {
      bool retValue = true;
      clsDALLUSender objLUSender = new clsDALLUSender();
      try
      {
        // No key is given, so the scope of the deletion is whatever the data layer's DeleteRows
        // covers.
        retValue = objLUSender.DeleteRows();
      }
      catch (SqlException SQLex)
      {
        retValue = false;
        throw SQLex;
      }
      catch (Exception ex)
      {
        retValue = false;
        throw ex;
      }
      return retValue;
    }
    public bool InsertRow(dstLUSender.tblLUSenderRow vdrLUSender, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool retValue = true;
      clsDALLUSender objLUSender = new clsDALLUSender();
      clsLUSenderValidate objLUSenderValidate = new clsLUSenderValidate();
      try
      {
        // A failed validation returns false, writes nothing and leaves its messages in
        // rlsBLLMessage.
        if (objLUSenderValidate.ValidateLUSender(vdrLUSender, ref rlsBLLMessage))
        {
          retValue = objLUSender.InsertRow(vdrLUSender, ref rintPKRowJustInserted);
        }
        else 
        {
          retValue = false;
        }
      }
      catch (SqlException SQLex)
      {
        retValue = false;
        throw SQLex;
      }
      catch (Exception ex)
      {
        retValue = false;
        throw ex;
      }
      return retValue;
    }
    public bool InsertRow(dstLUSender.tblLUSenderRow vdrLUSender, ref int rintPKRowJustInserted, 
                         ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool retValue = true;
      clsDALLUSender objLUSender = new clsDALLUSender();
      clsLUSenderValidate objLUSenderValidate = new clsLUSenderValidate();
      try
      {
        if (objLUSenderValidate.ValidateLUSender(vdrLUSender, ref rlsBLLMessage))
        {
          // The insert joins the caller's transaction; committing or rolling back is left to the
          // caller.
          retValue = objLUSender.InsertRow(vdrLUSender, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
        }
        else 
        {
          retValue = false;
        }
      }
      catch (SqlException SQLex)
      {
        retValue = false;
        throw SQLex;
      }
      catch (Exception ex)
      {
        retValue = false;
        throw ex;
      }
      return retValue;
    }
    public bool UpdateRow(dstLUSender.tblLUSenderRow vdrLUSender, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool retValue = true;
      clsDALLUSender objLUSender = new clsDALLUSender();
      clsLUSenderValidate objLUSenderValidate = new clsLUSenderValidate();
      try
      {
        if (objLUSenderValidate.ValidateLUSender(vdrLUSender, ref rlsBLLMessage))
        {
          // Runs only when validation succeeds.
          retValue = objLUSender.UpdateRow(vdrLUSender);
        }
        else 
        {
          retValue = false;
        }
      }
      catch (SqlException SQLex)
      {
        retValue = false;
        throw SQLex;
      }
      catch (Exception ex)
      {
        retValue = false;
        throw ex;
      }
      return retValue;
    }
    public bool UpdateRow(dstLUSender.tblLUSenderRow vdrLUSender, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool retValue = true;
      clsDALLUSender objLUSender = new clsDALLUSender();
      clsLUSenderValidate objLUSenderValidate = new clsLUSenderValidate();
      try
      {
        if (objLUSenderValidate.ValidateLUSender(vdrLUSender, ref rlsBLLMessage))
        {
          // Uses the caller's connection and transaction for the update.
          retValue = objLUSender.UpdateRow(vdrLUSender, ref rcnn, ref rtrn);
        }
        else 
        {
          retValue = false;
        }
      }
      catch (SqlException SQLex)
      {
        retValue = false;
        throw SQLex;
      }
      catch (Exception ex)
      {
        retValue = false;
        throw ex;
      }
      return retValue;
    }
    public bool SaveRow(dstLUSender.tblLUSenderRow vdrLUSender, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool retValue = true;
      clsDALLUSender objLUSender = new clsDALLUSender();
      try
      {
        // A key above zero updates, and zero or less inserts. Unlike InsertRow and UpdateRow
        // above, neither branch calls clsLUSenderValidate, so rlsBLLMessage is left untouched.
        if (vdrLUSender.lngPKLUSender > 0) {
          retValue = objLUSender.UpdateRow(vdrLUSender);
        }
        else
        {
          retValue = objLUSender.InsertRow(vdrLUSender, ref rintPKRowJustInserted);
        }
      }
      catch (SqlException SQLex)
      {
        retValue = false;
        throw SQLex;
      }
      catch (Exception ex)
      {
        retValue = false;
        throw ex;
      }
      return retValue;
    }
    public bool SaveRow(dstLUSender.tblLUSenderRow vdrLUSender, ref int rintPKRowJustInserted, 
                        ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool retValue = true;
      clsDALLUSender objLUSender = new clsDALLUSender();
      try
      {
        // Same key test as the other SaveRow overload, with both branches on the caller's
        // connection and transaction, and again without validation.
        if (vdrLUSender.lngPKLUSender > 0) 
        {
          retValue = objLUSender.UpdateRow(vdrLUSender, ref rcnn, ref rtrn);
        }
        else
        {
          retValue = objLUSender.InsertRow(vdrLUSender, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
        }
      }
      catch (SqlException SQLex)
      {
        retValue = false;
        throw SQLex;
      }
      catch (Exception ex)
      {
        retValue = false;
        throw ex;
      }
      return retValue;
    }
   }
}
