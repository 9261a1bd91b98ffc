/*
 * Business-layer front for clsDALBillingRate. Each method creates a fresh DAL object, forwards the
 * call and returns the DAL's bool, so no state is kept between calls. InsertRow and UpdateRow
 * first run clsBillingRateValidate and reach the DAL only if it passes, leaving its messages in
 * the caller's list. SaveRow picks insert or update from the row's key without validating. The
 * overloads taking a SqlConnection and SqlTransaction pass them to the DAL so the write runs on
 * the caller's connection and transaction, which this class never commits or rolls back.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;
using DraleRix;
using QUAVOLIX;
using QUAVOLIX.clsEnum;
using QUAVOLIX.Datasets.Standard.dstBillingRateTableAdapters;

namespace OBROTOR
{
  public class clsBillingRate
  {
    /// <summary>
    /// Fills the caller's table with the row whose key is vintPK. The table is passed by ref, so
    /// the DAL may fill it or replace the reference.
    /// </summary>
    public bool GetBillingRateRow(int vintPK, ref dstBillingRate.tblBillingRateDataTable rdtBillingRate)
    {
      bool functionReturnValue = true;
      QUAVOLIX.clsDALBillingRate obj = new QUAVOLIX.clsDALBillingRate();
      try
      {
        functionReturnValue = obj.SelectRow(vintPK, ref rdtBillingRate);

      }
      catch (SqlException SQLExc)
      {
        // Both catches rethrow, so on any failure the caller gets an exception rather than false.
        // False reaches the caller only from the DAL or from failed validation.
        functionReturnValue = false;
        throw SQLExc;
      }
      catch (System.Exception Exc)
      {
        functionReturnValue = false;
        throw Exc;
      }
      return functionReturnValue;
    }
    /// <summary>
    /// Fills the caller's table through the DAL's SelectRows, with no key or filter argument.
    /// </summary>
    public bool GetBillingRateRows(ref dstBillingRate.tblBillingRateDataTable rdtBillingRate)
    {
      bool functionReturnValue = true;
      QUAVOLIX.clsDALBillingRate obj = new QUAVOLIX.clsDALBillingRate();
      try
      {
        functionReturnValue = obj.SelectRows(ref rdtBillingRate);
      }
      catch (SqlException SQLExc)
      {
        functionReturnValue = false;
        throw SQLExc;
      }
      catch (System.Exception Exc)
      {
        functionReturnValue = false;
        throw Exc;
      }
      return functionReturnValue;
    }
    /// <summary>
    /// Deletes by primary key. The bool is the DAL's result, passed back unchanged.
    /// </summary>
    public bool DeleteBillingRateRow(int vintPK)
    {
      bool functionReturnValue = true;
      QUAVOLIX.clsDALBillingRate obj = new QUAVOLIX.clsDALBillingRate();
      try
      {
        functionReturnValue = obj.DeleteRow(vintPK);
      }
      catch (SqlException SQLExc)
      {
        functionReturnValue = false;
        throw SQLExc;
      }
      catch (System.Exception Exc)
      {
        functionReturnValue = false;
        throw Exc;
      }
      return functionReturnValue;
    }
    /// <summary>
    /// Calls the DAL's DeleteRows with no key or filter argument, so its scope is decided entirely
    /// by the DAL.
    /// </summary>
    public bool DeleteBillingRateRows()
    {
      bool functionReturnValue = true;
      QUAVOLIX.clsDALBillingRate obj = new QUAVOLIX.clsDALBillingRate();
      try
      {
        functionReturnValue = obj.DeleteRows();
      }
      catch (SqlException SQLExc)
      {
        functionReturnValue = false;
        throw SQLExc;
      }
      catch (System.Exception Exc)
      {
        functionReturnValue = false;
        throw Exc;
      }
      return functionReturnValue;
    }
    /// <summary>
    /// Validates before inserting. ValidateBillingRate appends any messages to rlsBLLMessage, and
    /// if it fails no DAL call is made, so rintPKRowJustInserted keeps whatever value the caller
    /// passed in.
    /// </summary>
    public bool InsertRow(dstBillingRate.tblBillingRateRow vdrBillingRate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool functionReturnValue = true;
      QUAVOLIX.clsDALBillingRate objDAL = new QUAVOLIX.clsDALBillingRate();
      clsBillingRateValidate objBLLBillingRateValidation = new clsBillingRateValidate();
      try
      {
        if (objBLLBillingRateValidation.ValidateBillingRate(vdrBillingRate, ref rlsBLLMessage))
        {
          functionReturnValue = objDAL.InsertRow(vdrBillingRate, ref rintPKRowJustInserted);
        }
        else
        {
          // A validation failure gives false with the reasons in rlsBLLMessage. An empty list
          // alongside false therefore points to the DAL rather than to validation.
          functionReturnValue = false;
        }

      }
      catch (SqlException SQLExc)
      {
        functionReturnValue = false;
        throw SQLExc;
      }
      catch (System.Exception Exc)
      {
        functionReturnValue = false;
        throw Exc;
      }
      return functionReturnValue;
    }
    /// <summary>
    /// Same steps as the other InsertRow, but rcnn and rtrn go to the DAL by ref so the insert runs
    /// on the caller's connection and transaction. Ending the transaction is left to the caller.
    /// </summary>
    public bool InsertRow(dstBillingRate.tblBillingRateRow vdrBillingRate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool functionReturnValue = true;
      QUAVOLIX.clsDALBillingRate objDAL = new QUAVOLIX.clsDALBillingRate();
      clsBillingRateValidate objBLLBillingRateValidation = new clsBillingRateValidate();
      try
      {
        if (objBLLBillingRateValidation.ValidateBillingRate(vdrBillingRate, ref rlsBLLMessage))
        {
          functionReturnValue = objDAL.InsertRow(vdrBillingRate, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
        }
        else
        {
          functionReturnValue = false;
        }

      }
      catch (SqlException SQLExc)
      {
        functionReturnValue = false;
        throw SQLExc;
      }
      catch (System.Exception Exc)
      {
        functionReturnValue = false;
        throw Exc;
      }
      return functionReturnValue;
    }
    /// <summary>
    /// Validates, then updates. No separate key argument is taken, so the DAL works from the row
    /// alone.
    /// </summary>
    public bool UpdateRow(dstBillingRate.tblBillingRateRow vdrBillingRate, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool functionReturnValue = true;
      QUAVOLIX.clsDALBillingRate objDAL = new QUAVOLIX.clsDALBillingRate();
      clsBillingRateValidate objBLLBillingRateValidation = new clsBillingRateValidate();
      try
      {
        if (objBLLBillingRateValidation.ValidateBillingRate(vdrBillingRate, ref rlsBLLMessage))
        {
          functionReturnValue = objDAL.UpdateRow(vdrBillingRate);
        }
        else
        {
          functionReturnValue = false;
        }

      }
      catch (SqlException SQLExc)
      {
        functionReturnValue = false;
        throw SQLExc;
      }
      catch (System.Exception Exc)
      {
        functionReturnValue = false;
        throw Exc;
      }
      return functionReturnValue;
    }
    /// <summary>
    /// Transactional form of UpdateRow. If validation rejects the row, this method makes no DAL
    /// call with rcnn or rtrn.
    /// </summary>
    public bool UpdateRow(dstBillingRate.tblBillingRateRow vdrBillingRate, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool functionReturnValue = true;
      QUAVOLIX.clsDALBillingRate objDAL = new QUAVOLIX.clsDALBillingRate();
      clsBillingRateValidate objBLLBillingRateValidation = new clsBillingRateValidate();
      try
      {
        if (objBLLBillingRateValidation.ValidateBillingRate(vdrBillingRate, ref rlsBLLMessage))
        {
          functionReturnValue = objDAL.UpdateRow(vdrBillingRate, ref rcnn, ref rtrn);
        }
        else
        {
          functionReturnValue = false;
        }

      }
      catch (SqlException SQLExc)
      {
        functionReturnValue = false;
        throw SQLExc;
      }
      catch (System.Exception Exc)
      {
        functionReturnValue = false;
        throw Exc;
      }
      return functionReturnValue;
    }
    /// <summary>
    /// Chooses insert or update by key with no validation step, so unlike InsertRow and UpdateRow
    /// it never writes to rlsBLLMessage.
    /// </summary>
    public bool SaveRow(dstBillingRate.tblBillingRateRow vdrBillingRate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool functionReturnValue = true;
      QUAVOLIX.clsDALBillingRate objDAL = new QUAVOLIX.clsDALBillingRate();
      try
      {
        // Example: a key of 42 takes the update branch. A key of 0 or below takes the insert
        // branch, which is the only one that passes rintPKRowJustInserted on to the DAL.
        if (vdrBillingRate.lngPKBillingRate > 0)
        {
          functionReturnValue = objDAL.UpdateRow(vdrBillingRate);
        }
        else
        {
          functionReturnValue = objDAL.InsertRow(vdrBillingRate, ref rintPKRowJustInserted);
        }

      }
      catch (SqlException SQLExc)
      {
        functionReturnValue = false;
        throw SQLExc;
      }
      catch (System.Exception Exc)
      {
        functionReturnValue = false;
        throw Exc;
      }
      return functionReturnValue;
    }
    /// <summary>
    /// Transactional form of SaveRow. It uses the same key test and passes rcnn and rtrn to
    /// whichever DAL call the test selects.
    /// </summary>
    public bool SaveRow(dstBillingRate.tblBillingRateRow vdrBillingRate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool functionReturnValue = true;
      QUAVOLIX.clsDALBillingRate objDAL = new QUAVOLIX.clsDALBillingRate();
      try
      {
        if (vdrBillingRate.lngPKBillingRate > 0)
        {
          functionReturnValue = objDAL.UpdateRow(vdrBillingRate, ref rcnn, ref rtrn);
        }
        else
        {
          functionReturnValue = objDAL.InsertRow(vdrBillingRate, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
        }

      }
      catch (SqlException SQLExc)
      {
        functionReturnValue = false;
        throw SQLExc;
      }
      catch (System.Exception Exc)
      {
        functionReturnValue = false;
        throw Exc;
      }
      return functionReturnValue;
    }
    /// <summary>
    /// Fills the caller's table with the rows the DAL selects by the customer foreign key vintFK.
    /// </summary>
    public bool GetRowsByFKCustomer(int vintFK, ref dstBillingRate.tblBillingRateDataTable rdtBillingRate)
    {
      bool functionReturnValue = true;
      QUAVOLIX.clsDALBillingRate obj = new QUAVOLIX.clsDALBillingRate();
      try
      {
        functionReturnValue = obj.SelectByFKCustomer(vintFK, ref rdtBillingRate);
      }
      catch (SqlException SQLExc)
      {
        functionReturnValue = false;
        throw SQLExc;
      }
      catch (System.Exception Exc)
      {
        functionReturnValue = false;
        throw Exc;
      }
      return functionReturnValue;
    }
    /// <summary>
    /// Deletes through the DAL's DeleteByFKCustomer, matching the customer foreign key vintFK, and
    /// returns the DAL's bool unchanged.
    /// </summary>
    public bool DeleteRowsByFKCustomer(int vintFK)
    {
      bool functionReturnValue = true;
      QUAVOLIX.clsDALBillingRate obj = new QUAVOLIX.clsDALBillingRate();
      try
      {
        functionReturnValue = obj.DeleteByFKCustomer(vintFK);
      }
      catch (SqlException SQLExc)
      {
        functionReturnValue = false;
        throw SQLExc;
      }
      catch (System.Exception Exc)
      {
        functionReturnValue = false;
        throw Exc;
      }
      return functionReturnValue;
    }
  }
}
