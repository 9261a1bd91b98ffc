/*
 * Business-layer front for clsDALBureauBankAccount, which links bureaus to bank accounts through
 * two foreign keys. Every method builds its own DAL object, forwards the call and returns the
 * DAL's bool, so calls share no state. Inserts and updates pass through
 * clsBureauBankAccountValidate first, and a failed check stops the call before the DAL with
 * messages in the caller's list. SaveRow skips validation and picks insert or update from the
 * primary key. The overloads with SqlConnection and SqlTransaction run the write on the caller's
 * transaction, which is neither committed nor rolled back here.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using GalneRen;
using DORVAVO;

namespace BRASAVEL
{
  public class clsBureauBankAccount
  {
    /// <summary>
    /// Loads the row with primary key vintPK into the caller's table, which is passed by ref so the
    /// DAL can fill or replace it.
    /// </summary>
    public bool GetBureauBankAccountRow(int vintPK, ref dstBureauBankAccount.tblBureauBankAccountDataTable rdtBureauBankAccount)
    {
      bool functionReturnValue = true;
      DORVAVO.clsDALBureauBankAccount obj = new DORVAVO.clsDALBureauBankAccount();
      try
      {
        functionReturnValue = obj.SelectRow(vintPK, ref rdtBureauBankAccount);

      }
      catch (SqlException SQLExc)
      {
        // Both catch blocks rethrow, so the false set here never reaches a caller. Callers see
        // either the DAL's bool or an exception.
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
    public bool GetBureauBankAccountRows(ref dstBureauBankAccount.tblBureauBankAccountDataTable rdtBureauBankAccount)
    {
      bool functionReturnValue = true;
      DORVAVO.clsDALBureauBankAccount obj = new DORVAVO.clsDALBureauBankAccount();
      try
      {
        functionReturnValue = obj.SelectRows(ref rdtBureauBankAccount);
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
    /// Deletes a single link by its primary key and passes back the DAL's result.
    /// </summary>
    public bool DeleteBureauBankAccountRow(int vintPK)
    {
      bool functionReturnValue = true;
      DORVAVO.clsDALBureauBankAccount obj = new DORVAVO.clsDALBureauBankAccount();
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
    /// Calls the DAL's DeleteRows with no argument, so which rows go is decided by the DAL alone.
    /// </summary>
    public bool DeleteBureauBankAccountRows()
    {
      bool functionReturnValue = true;
      DORVAVO.clsDALBureauBankAccount obj = new DORVAVO.clsDALBureauBankAccount();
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
    /// Runs ValidateBureauBankAccount first, which adds its messages to rlsBLLMessage. Only a
    /// passing row reaches objDAL.InsertRow, so after a failed check rintPKRowJustInserted still
    /// holds the caller's value.
    /// </summary>
    public bool InsertRow(dstBureauBankAccount.tblBureauBankAccountRow vdrBureauBankAccount, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool functionReturnValue = true;
      DORVAVO.clsDALBureauBankAccount objDAL = new DORVAVO.clsDALBureauBankAccount();
      clsBureauBankAccountValidate objBLLBureauBankAccountValidation = new clsBureauBankAccountValidate();
      try
      {
        if (objBLLBureauBankAccountValidation.ValidateBureauBankAccount(vdrBureauBankAccount, ref rlsBLLMessage))
        {
          functionReturnValue = objDAL.InsertRow(vdrBureauBankAccount, ref rintPKRowJustInserted);
        }
        else
        {
          // False here means validation failed and the database was not touched. The reasons are
          // in rlsBLLMessage, which distinguishes this case from a false returned by the DAL.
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
    /// Same validation gate as the other InsertRow, then the insert runs on rcnn and rtrn, both
    /// handed to the DAL by ref. This method does not commit or roll back the transaction.
    /// </summary>
    public bool InsertRow(dstBureauBankAccount.tblBureauBankAccountRow vdrBureauBankAccount, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool functionReturnValue = true;
      DORVAVO.clsDALBureauBankAccount objDAL = new DORVAVO.clsDALBureauBankAccount();
      clsBureauBankAccountValidate objBLLBureauBankAccountValidation = new clsBureauBankAccountValidate();
      try
      {
        if (objBLLBureauBankAccountValidation.ValidateBureauBankAccount(vdrBureauBankAccount, ref rlsBLLMessage))
        {
          functionReturnValue = objDAL.InsertRow(vdrBureauBankAccount, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
    /// Validates, then updates. There is no key parameter, so the DAL takes everything it needs
    /// from the row.
    /// </summary>
    public bool UpdateRow(dstBureauBankAccount.tblBureauBankAccountRow vdrBureauBankAccount, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool functionReturnValue = true;
      DORVAVO.clsDALBureauBankAccount objDAL = new DORVAVO.clsDALBureauBankAccount();
      clsBureauBankAccountValidate objBLLBureauBankAccountValidation = new clsBureauBankAccountValidate();
      try
      {
        if (objBLLBureauBankAccountValidation.ValidateBureauBankAccount(vdrBureauBankAccount, ref rlsBLLMessage))
        {
          functionReturnValue = objDAL.UpdateRow(vdrBureauBankAccount);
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
    /// Transactional form of UpdateRow. When validation fails, this method makes no DAL call with
    /// rcnn or rtrn.
    /// </summary>
    public bool UpdateRow(dstBureauBankAccount.tblBureauBankAccountRow vdrBureauBankAccount, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool functionReturnValue = true;
      DORVAVO.clsDALBureauBankAccount objDAL = new DORVAVO.clsDALBureauBankAccount();
      clsBureauBankAccountValidate objBLLBureauBankAccountValidation = new clsBureauBankAccountValidate();
      try
      {
        if (objBLLBureauBankAccountValidation.ValidateBureauBankAccount(vdrBureauBankAccount, ref rlsBLLMessage))
        {
          functionReturnValue = objDAL.UpdateRow(vdrBureauBankAccount, ref rcnn, ref rtrn);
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
    /// Insert-or-update chosen by key with no validation, so rlsBLLMessage is passed in but never
    /// written to here.
    /// </summary>
    public bool SaveRow(dstBureauBankAccount.tblBureauBankAccountRow vdrBureauBankAccount, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool functionReturnValue = true;
      DORVAVO.clsDALBureauBankAccount objDAL = new DORVAVO.clsDALBureauBankAccount();
      try
      {
        // Example: a lngPKBureauBankAccount of 15 updates. A value of 0 or below inserts, and only
        // that branch passes rintPKRowJustInserted to the DAL.
        if (vdrBureauBankAccount.lngPKBureauBankAccount > 0)
        {
          functionReturnValue = objDAL.UpdateRow(vdrBureauBankAccount);
        }
        else
        {
          functionReturnValue = objDAL.InsertRow(vdrBureauBankAccount, ref rintPKRowJustInserted);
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
    /// Transactional form of SaveRow. The same key test picks the DAL call, and rcnn and rtrn are
    /// passed to whichever call is chosen.
    /// </summary>
    public bool SaveRow(dstBureauBankAccount.tblBureauBankAccountRow vdrBureauBankAccount, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool functionReturnValue = true;
      DORVAVO.clsDALBureauBankAccount objDAL = new DORVAVO.clsDALBureauBankAccount();
      try
      {
        if (vdrBureauBankAccount.lngPKBureauBankAccount > 0)
        {
          functionReturnValue = objDAL.UpdateRow(vdrBureauBankAccount, ref rcnn, ref rtrn);
        }
        else
        {
          functionReturnValue = objDAL.InsertRow(vdrBureauBankAccount, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
    /// Fills the caller's table with the links the DAL selects by the bureau foreign key vintFK.
    /// </summary>
    public bool GetRowsByFKBureau(int vintFK, ref dstBureauBankAccount.tblBureauBankAccountDataTable rdtBureauBankAccount)
    {
      bool functionReturnValue = true;
      DORVAVO.clsDALBureauBankAccount obj = new DORVAVO.clsDALBureauBankAccount();
      try
      {
        functionReturnValue = obj.SelectByFKBureau(vintFK, ref rdtBureauBankAccount);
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
    /// Fills the caller's table with the links the DAL selects by the bank-account foreign key
    /// vintFK, mirroring GetRowsByFKBureau from the other side of the link.
    /// </summary>
    public bool GetRowsByFKBankAccount(int vintFK, ref dstBureauBankAccount.tblBureauBankAccountDataTable rdtBureauBankAccount)
    {
      bool functionReturnValue = true;
      DORVAVO.clsDALBureauBankAccount obj = new DORVAVO.clsDALBureauBankAccount();
      try
      {
        functionReturnValue = obj.SelectByFKBankAccount(vintFK, ref rdtBureauBankAccount);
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
    /// Removes links by the bureau foreign key through the DAL's DeleteByFKBureau and returns its
    /// bool unchanged.
    /// </summary>
    public bool DeleteRowsByFKBureau(int vintFK)
    {
      bool functionReturnValue = true;
      DORVAVO.clsDALBureauBankAccount obj = new DORVAVO.clsDALBureauBankAccount();
      try
      {
        functionReturnValue = obj.DeleteByFKBureau(vintFK);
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
    /// Removes links by the bank-account foreign key through the DAL's DeleteByFKBankAccount and
    /// returns its bool unchanged.
    /// </summary>
    public bool DeleteRowsByFKBankAccount(int vintFK)
    {
      bool functionReturnValue = true;
      DORVAVO.clsDALBureauBankAccount obj = new DORVAVO.clsDALBureauBankAccount();
      try
      {
        functionReturnValue = obj.DeleteByFKBankAccount(vintFK);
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
