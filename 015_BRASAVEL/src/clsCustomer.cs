using System;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;
using System.Windows.Forms;

namespace BRASAVEL
{
  /// <summary>
  /// This is a the BLL entity object class for tblCustomer
  /// </summary>
 	public class clsCustomer
	{

    /// <summary>Get an entry from tblCustomer based on the PK passed in</summary>
    /// <returns>True or False depending on successful execution</returns>
    /// <param name="vintPK">Primary key in the database table</param>
    /// <param name="rdtCustomer">The data table passed by reference</param> 
    public bool GetCustomerRow(int vintPK, ref dstCustomer.tblCustomerDataTable rdtCustomer)
    {
      bool blnReturn = true;
      // A new DAL object is created on each call, and any exception from it reaches the caller.
      clsDALCustomer clsDALCustomer = new clsDALCustomer();

      try
      {
        {
          blnReturn = clsDALCustomer.SelectRow(vintPK, ref rdtCustomer);
        }
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }

      return blnReturn;
    }//GetCustomerRow

    /// <summary>Get all entries from tblCustomer</summary>
    /// <returns>True or False depending on successful execution</returns>
    /// <param name="rdtCustomer">The data table passed by reference</param> 
    public bool GetCustomerRows(ref dstCustomer.tblCustomerDataTable rdtCustomer)
    {
      bool blnReturn = true;
      clsDALCustomer clsDALCustomer = new clsDALCustomer();

      try
      {
        {
          blnReturn = clsDALCustomer.SelectRows(ref rdtCustomer);
        }
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }

      return blnReturn;
    }//GetCustomerRows

    /// <summary>Delete an entry from tblCustomer based on the PK passed in</summary>
    /// <returns>True or False depending on successful execution</returns>
    /// <param name="vintPK">Primary key in the database table</param>
	  public bool DeleteCustomerRow(int vintPK)
    {
      bool blnReturn = true;
      clsDALCustomer clsDALCustomer = new clsDALCustomer();

      try
      {
        {
          // Deletes by primary key only. The result of the DAL call is passed back as it is.
          blnReturn = clsDALCustomer.DeleteRow(vintPK);
        }
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }

      return blnReturn;
    }//DeleteCustomerRow

    /// <summary>Delete all entries from tblCustomer</summary>
    /// <returns>True or False depending on successful execution</returns>
    public bool DeleteCustomerRows()
    {
      bool blnReturn = true;
      clsDALCustomer clsDALCustomer = new clsDALCustomer();

      try
      {
        {
          // Removes every row in tblCustomer.
          blnReturn = clsDALCustomer.DeleteRows();
        }
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }

      return blnReturn;
    }//DeleteCustomerRows

    /// <summary>Insert a new entry to the tblCustomer table based on the DataRow passed in</summary>
    /// <returns>True or False depending on successful execution</returns>
    /// <param name="vdrCustomer">The data row to insert</param>
    /// <param name="rintPKRowJustInserted">The Primary key in the database table that has just been inserted</param>
    public bool InsertRow(DORVAVO.Datasets.Standard.dstCustomer.tblCustomerRow vdrCustomer, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool blnReturn = true;
      clsDALCustomer clsDALCustomer = new clsDALCustomer();
      clsCustomerValidate clsCustomerValidate = new clsCustomerValidate();

      try
      {
        {
          // Validation comes before the insert, and its messages are added to rlsBLLMessage. When
          // validation fails, nothing is written and false is returned.
          if (clsCustomerValidate.ValidateCustomer(vdrCustomer, ref rlsBLLMessage))
          {
            blnReturn = clsDALCustomer.InsertRow(vdrCustomer, ref rintPKRowJustInserted);
          }
          else
          {
            blnReturn = false;
          }
        }
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }

      return blnReturn;
    }//InsertRow

    /// <summary>Insert a new entry to the tblCustomer table based on the DataRow passed in</summary>
    /// <returns>True or False depending on successful execution</returns>
    /// <param name="vdrCustomer">The data row to insert</param>
    /// <param name="rintPKRowJustInserted">The Primary key in the database table that has just been inserted</param>
    /// <param name="rcnn">Connection</param>
    /// <param name="rtrn">Transaction</param>
    public bool InsertRow(DORVAVO.Datasets.Standard.dstCustomer.tblCustomerRow vdrCustomer, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool blnReturn = true;
      clsDALCustomer clsDALCustomer = new clsDALCustomer();
      clsCustomerValidate clsCustomerValidate = new clsCustomerValidate();

      try
      {
        {
          // The caller owns the connection and transaction and must commit or roll back.
          if (clsCustomerValidate.ValidateCustomer(vdrCustomer, ref rlsBLLMessage))
          {
            blnReturn = clsDALCustomer.InsertRow(vdrCustomer, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
          }
          else
          {
            blnReturn = false;
          }
        }
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }

      return blnReturn;
    }//InsertRow

    /// <summary>Update an existing entry in the tblCustomer table based on the DataRow passed in</summary>
    /// <returns>True or False depending on successful execution</returns>
    /// <param name="vdrCustomer">The data row to update</param>
	  public bool UpdateRow(DORVAVO.Datasets.Standard.dstCustomer.tblCustomerRow vdrCustomer, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool blnReturn = true;
      clsDALCustomer clsDALCustomer = new clsDALCustomer();
      clsCustomerValidate clsCustomerValidate = new clsCustomerValidate();

      try
      {
        {
          // Only a row that passes validation is updated. Otherwise false is returned with
          // messages in rlsBLLMessage.
          if (clsCustomerValidate.ValidateCustomer(vdrCustomer, ref rlsBLLMessage))
          {
            blnReturn = clsDALCustomer.UpdateRow(vdrCustomer);
          }
          else
          {
            blnReturn = false;
          }
        }
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }

      return blnReturn;
    }//UpdateRow

    /// <summary>Update an existing entry in the tblCustomer table based on the DataRow passed in</summary>
    /// <returns>True or False depending on successful execution</returns>
    /// <param name="vdrCustomer">The data row to update</param>
    /// <param name="rcnn">Connection</param>
    /// <param name="rtrn">Transaction</param>
    public bool UpdateRow(DORVAVO.Datasets.Standard.dstCustomer.tblCustomerRow vdrCustomer, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool blnReturn = true;
      clsDALCustomer clsDALCustomer = new clsDALCustomer();
      clsCustomerValidate clsCustomerValidate = new clsCustomerValidate();

      try
      {
        {
          if (clsCustomerValidate.ValidateCustomer(vdrCustomer, ref rlsBLLMessage))
          {
            blnReturn = clsDALCustomer.UpdateRow(vdrCustomer, ref rcnn, ref rtrn);
          }
          else
          {
            blnReturn = false;
          }
        }
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }

      return blnReturn;
    }//UpdateRow

 
    /// <summary>
    /// Save the new entry or updates the existing one
    /// </summary>
    public bool SaveRow(DORVAVO.Datasets.Standard.dstCustomer.tblCustomerRow vdrCustomer, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool blnReturn = true;
      clsDALCustomer clsDALCustomer = new clsDALCustomer();

      try
      {
        // This SaveRow goes straight to the DAL and does not call ValidateCustomer, so no messages
        // are added to rlsBLLMessage. A key of zero or less means insert, and a positive key means
        // update.
        if (vdrCustomer.lngPKCustomer > 0)
        {
          blnReturn = clsDALCustomer.UpdateRow(vdrCustomer);
        }
        else
        {
          blnReturn = clsDALCustomer.InsertRow(vdrCustomer, ref rintPKRowJustInserted);
        }
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }
      return blnReturn;
    }

    /// <summary>
    /// Save the new entry or updates the existing one
    /// </summary>
    public bool SaveRow(DORVAVO.Datasets.Standard.dstCustomer.tblCustomerRow vdrCustomer, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool blnReturn = true;
      clsDALCustomer clsDALCustomer = new clsDALCustomer();

      try
      {
        // Uses the same key rule and the same direct DAL calls inside the caller's transaction.
        // rintPKRowJustInserted is set only on insert.
        if (vdrCustomer.lngPKCustomer > 0)
        {
          blnReturn = clsDALCustomer.UpdateRow(vdrCustomer, ref  rcnn, ref  rtrn);
        }
        else
        {
          blnReturn = clsDALCustomer.InsertRow(vdrCustomer, ref rintPKRowJustInserted, ref  rcnn, ref  rtrn);
        }
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }
      return blnReturn;
    }

    //FK 
    /// <summary>
    /// Collect row data by the FK
    /// </summary>
    /// <param name="vintFK">FK value passed in</param>
    /// <param name="rdtCustomer">Returns a populated datatable</param>
    /// <returns>true or false</returns>
    public bool GetRowsByFKCompany(int vintFK, ref dstCustomer.tblCustomerDataTable rdtCustomer)
    {

      bool blnReturn = true;
      clsDALCustomer clsDALCustomer = new clsDALCustomer();
      try
      {
        {

          // A company can have many customers, so the table may come back with several rows or
          // with none.
          blnReturn = clsDALCustomer.SelectByFKCompany(vintFK, ref rdtCustomer);

        }
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }

      return blnReturn;
    }//GetRowsByFKCompany

    /// <summary>
    /// Delete row data by the FK
    /// </summary>
    /// <param name="vintFK">FK value passed in</param>
    /// <returns>true or false</returns>
    public bool DeleteRowsByFKCompany(int vintFK)
    {

      bool blnReturn = true;
      clsDALCustomer clsDALCustomer = new clsDALCustomer();

      try
      {
        {

          // Removes every customer row linked to this company.
          blnReturn = clsDALCustomer.DeleteByFKCompany(vintFK);

        }
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }

      return blnReturn;
    }//DeleteRowsByFKCompany

}//clsCustomer
}
