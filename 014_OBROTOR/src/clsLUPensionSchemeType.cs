/*
 * Business-layer wrapper around clsDALLUPensionSchemeType for the pension scheme type lookup
 * table. Every method creates its own data-access object, forwards the call and returns that
 * object's boolean result, so the class keeps no state between calls and its methods can run in
 * any order. Inserts and updates first go through clsLUPensionSchemeTypeValidate. If validation
 * fails, the method returns false and leaves messages in the caller's list without touching the
 * database. SaveRow chooses update or insert from the row's key, and each write has an overload
 * that runs on a connection and transaction supplied by the caller.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;

using QUAVOLIX;
using QUAVOLIX.Datasets.Enumeration;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
  public class clsLUPensionSchemeType
  {
    /// <summary>
    /// Looks up a scheme type by name and returns its key through rlngPKLUPensionSchemeType, which
    /// changes only when the select reports success; on false the caller's value stays as it was.
    /// </summary>
    public bool GetPKFromPensionSchemeTypeName(ref dstLUPensionSchemeType.tblLUPensionSchemeTypeDataTable
                                    rdtLUPensionSchemeType, string vstrPensionSchemeType, ref int rlngPKLUPensionSchemeType)
    {
      bool retValue = true;
      clsDALLUPensionSchemeType objLUPensionSchemeType = new clsDALLUPensionSchemeType();
      try
      {
        retValue = objLUPensionSchemeType.SelectPKFromPensionSchemeType(ref rdtLUPensionSchemeType, vstrPensionSchemeType);
        if (retValue)
        {
          // Only the first row is read, so later matching rows are ignored; an empty table at this
          // point would make Rows[0] throw.
          dstLUPensionSchemeType.tblLUPensionSchemeTypeRow drLUPensionSchemeType = (dstLUPensionSchemeType.tblLUPensionSchemeTypeRow)rdtLUPensionSchemeType.Rows[0];
          rlngPKLUPensionSchemeType = drLUPensionSchemeType.lngPKLUPensionSchemeType;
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
    public bool SetRowDefaults(ref dstLUPensionSchemeType.tblLUPensionSchemeTypeRow rdrLUPensionSchemeType)
    {
      bool retValue = true;
      try
      {
        // Six columns get fixed starting values; the key and the scheme type name are not set here
        // and must be filled in before saving.
        rdrLUPensionSchemeType.lngSortOrder = 0;
        rdrLUPensionSchemeType.blnModifiable = false;
        rdrLUPensionSchemeType.strDescription = "";
        rdrLUPensionSchemeType.blnMainPension = false;
        rdrLUPensionSchemeType.blnAdditionalPension = false;
        // An lngenm of 0 is the value GetRowsByEnumlngenm would match when called with venm = 0.
        rdrLUPensionSchemeType.lngenm = 0;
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
    /************ CRUD *********************************************************/
    public bool GetLUPensionSchemeTypeRow(int vintPK, ref dstLUPensionSchemeType.tblLUPensionSchemeTypeDataTable rdtLUPensionSchemeType)
    {
      bool retValue = true;
      clsDALLUPensionSchemeType objLUPensionSchemeType = new clsDALLUPensionSchemeType();
      try
      {
        // Fills the caller's table with the row whose key is vintPK; the table is passed by ref,
        // so the data layer may replace the instance.
        retValue = objLUPensionSchemeType.SelectRow(vintPK, ref rdtLUPensionSchemeType);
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
    public bool GetLUPensionSchemeTypeRows(ref dstLUPensionSchemeType.tblLUPensionSchemeTypeDataTable rdtLUPensionSchemeType)
    {
      bool retValue = true;
      clsDALLUPensionSchemeType objLUPensionSchemeType = new clsDALLUPensionSchemeType();
      try
      {
        // Loads every row the data layer's SelectRows returns, with no key or enum filter applied
        // here.
        retValue = objLUPensionSchemeType.SelectRows(ref rdtLUPensionSchemeType);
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
    public bool DeleteLUPensionSchemeTypeRow(int vintPK)
    {
      bool retValue = true;
      clsDALLUPensionSchemeType objLUPensionSchemeType = new clsDALLUPensionSchemeType();
      try
      {
        // Removes the single row keyed by vintPK and returns the data layer's success flag
        // unchanged.
        retValue = objLUPensionSchemeType.DeleteRow(vintPK);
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
    public bool DeleteLUPensionSchemeTypeRows()
    {
      bool retValue = true;
      clsDALLUPensionSchemeType objLUPensionSchemeType = new clsDALLUPensionSchemeType();
      try
      {
        // Calls DeleteRows with no key or filter argument, so what gets removed is decided
        // entirely by the data layer.
        retValue = objLUPensionSchemeType.DeleteRows();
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
    public bool InsertRow(dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool retValue = true;
      clsDALLUPensionSchemeType objLUPensionSchemeType = new clsDALLUPensionSchemeType();
      clsLUPensionSchemeTypeValidate objLUPensionSchemeTypeValidate = new clsLUPensionSchemeTypeValidate();
      try
      {
        // Validation must pass before the insert runs; its messages are appended to rlsBLLMessage,
        // which the caller owns and reads afterwards.
        if (objLUPensionSchemeTypeValidate.ValidateLUPensionSchemeType(vdrLUPensionSchemeType, ref rlsBLLMessage))
        {
          // The new row's key comes back through rintPKRowJustInserted only when this branch runs.
          retValue = objLUPensionSchemeType.InsertRow(vdrLUPensionSchemeType, ref rintPKRowJustInserted);
        }
        else 
        {
          // On a validation failure nothing is written and rintPKRowJustInserted keeps its
          // incoming value.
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
    public bool InsertRow(dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType, ref int rintPKRowJustInserted, 
                         ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool retValue = true;
      clsDALLUPensionSchemeType objLUPensionSchemeType = new clsDALLUPensionSchemeType();
      clsLUPensionSchemeTypeValidate objLUPensionSchemeTypeValidate = new clsLUPensionSchemeTypeValidate();
      try
      {
        if (objLUPensionSchemeTypeValidate.ValidateLUPensionSchemeType(vdrLUPensionSchemeType, ref rlsBLLMessage))
        {
          // Runs the insert on the caller's connection and transaction, and this method neither
          // commits nor rolls back, so that stays with the caller.
          retValue = objLUPensionSchemeType.InsertRow(vdrLUPensionSchemeType, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
    public bool UpdateRow(dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool retValue = true;
      clsDALLUPensionSchemeType objLUPensionSchemeType = new clsDALLUPensionSchemeType();
      clsLUPensionSchemeTypeValidate objLUPensionSchemeTypeValidate = new clsLUPensionSchemeTypeValidate();
      try
      {
        if (objLUPensionSchemeTypeValidate.ValidateLUPensionSchemeType(vdrLUPensionSchemeType, ref rlsBLLMessage))
        {
          // Reached only after validation passes; rlsBLLMessage is not touched by the update
          // itself.
          retValue = objLUPensionSchemeType.UpdateRow(vdrLUPensionSchemeType);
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
    public bool UpdateRow(dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool retValue = true;
      clsDALLUPensionSchemeType objLUPensionSchemeType = new clsDALLUPensionSchemeType();
      clsLUPensionSchemeTypeValidate objLUPensionSchemeTypeValidate = new clsLUPensionSchemeTypeValidate();
      try
      {
        if (objLUPensionSchemeTypeValidate.ValidateLUPensionSchemeType(vdrLUPensionSchemeType, ref rlsBLLMessage))
        {
          // Joins the caller's transaction in the same way as the transactional InsertRow
          // overload.
          retValue = objLUPensionSchemeType.UpdateRow(vdrLUPensionSchemeType, ref rcnn, ref rtrn);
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
    public bool SaveRow(dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool retValue = true;
      try
      {
        // A key above zero means an existing row, so it is updated. For example, key 17 goes to
        // UpdateRow and leaves rintPKRowJustInserted alone, while key 0 or a negative key goes to
        // InsertRow and receives the new key.
        if (vdrLUPensionSchemeType.lngPKLUPensionSchemeType > 0)
        {
          retValue = UpdateRow(vdrLUPensionSchemeType, ref rlsBLLMessage);
        }
        else
        {
          retValue = InsertRow(vdrLUPensionSchemeType, ref rintPKRowJustInserted, ref rlsBLLMessage);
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
    public bool SaveRow(dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType, ref int rintPKRowJustInserted, 
                        ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool retValue = true;
      try
      {
        // Same update-or-insert choice as the other SaveRow overload, but both branches pass the
        // caller's connection and transaction through, so validation and the write happen inside
        // that transaction.
        if (vdrLUPensionSchemeType.lngPKLUPensionSchemeType > 0)
        {
          retValue = UpdateRow(vdrLUPensionSchemeType, ref rlsBLLMessage, ref rcnn, ref rtrn);
        }
        else
        {
          retValue = InsertRow(vdrLUPensionSchemeType, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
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
    public bool GetRowsByEnumlngenm(int venm, ref dstLUPensionSchemeType.tblLUPensionSchemeTypeDataTable rdtLUPensionSchemeType)
    {
      bool retValue = true;
      clsDALLUPensionSchemeType objLUPensionSchemeType = new clsDALLUPensionSchemeType();
      try
      {
        // Returns the rows whose lngenm matches venm, filling the caller's table.
        retValue = objLUPensionSchemeType.SelectByEnumlngenm(venm, ref rdtLUPensionSchemeType);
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
