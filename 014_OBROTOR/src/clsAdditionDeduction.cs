#region Imports and Requirements

using System;
using System.Collections.Generic;

using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
#endregion Imports and Requirements

namespace OBROTOR
{
  /// <summary>
  /// Business Logic Class for class clsAdditionDeduction
  /// </summary>
  public class clsAdditionDeduction
  {

    /// <summary>
    /// SetAdditionDeductionForeignKeys for tblAdditionDeduction foreign keys for a new tblAdditionDeduction row
    /// </summary>
    /// <param name="rdrAdditionDeduction">Addition Deduction row</param>
    /// <returns>true if successful, otherwise throw an exception</returns>
    public Boolean SetAdditionDeductionForeignKeys(ref dstAdditionDeduction.tblAdditionDeductionRow rdrAdditionDeduction)
    {
      // Reject a missing row up front, before any lookup runs, so the caller gets a clear argument
      // error.
      if (rdrAdditionDeduction == null)
      {
        throw new ArgumentNullException("Addition Deduction row is null.");
      }

      Boolean blnSuccess = true;

      List<clsBLLMessage> llsBLLMessage = new List<clsBLLMessage>();

      clsBillingRate lclsBillingRate = new clsBillingRate();
      dstBillingRate.tblBillingRateDataTable ldtBillingRate = new dstBillingRate.tblBillingRateDataTable();

      clsCustomer lclsCustomer = new clsCustomer();
      dstCustomer.tblCustomerDataTable ldtCustomer = new dstCustomer.tblCustomerDataTable();

      clsDepartment lclsDepartment = new clsDepartment();
      dstDepartment.tblDepartmentDataTable ldtDepartment = new dstDepartment.tblDepartmentDataTable();

      clsGeneralLedger lclsGeneralLedger = new clsGeneralLedger();
      dstGeneralLedger.tblGeneralLedgerDataTable ldtGeneralLedger = new dstGeneralLedger.tblGeneralLedgerDataTable();

      try
      {
        // The company key must already be on the row. SetRowDefaults sets it to 0, so the caller
        // has to assign the company between SetRowDefaults and this method, or the check below
        // throws.
        int lintFKCompany = rdrAdditionDeduction.lngFKCompany;
        // Customer and billing rate links are always cleared here. A new row never keeps whatever
        // values the caller put in these columns.
        rdrAdditionDeduction.lngFKCustomer = 0;
        rdrAdditionDeduction.lngFKBillingRate = 0;
        // Department is cleared before the lookup, so a company without a default department
        // leaves it at 0 and fails the check below.
        rdrAdditionDeduction.lngFKDepartment = 0;

        // Link the row to the company's "None" department. Only the first row returned is used, so
        // a true result is expected to come with at least one row.
        if (lclsDepartment.GetNoneByFKCompany(lintFKCompany, ref ldtDepartment) == true)
        {
          rdrAdditionDeduction.lngFKDepartment = ldtDepartment[0].lngPKDepartment;
        }

        // Link the row to the company's "None" ledger in the same way. If no ledger row is found,
        // the ledger key keeps its previous value, which is 0 straight after SetRowDefaults.
        if (lclsGeneralLedger.GetNoneByFKCompany(lintFKCompany, ref ldtGeneralLedger) == true)
        {
          rdrAdditionDeduction.lngFKGeneralLedger = ldtGeneralLedger[0].lngPKGeneralLedger;
        }

        // Only company and department are required here. A company of 0, or no default department
        // found for the company, stops the row before it reaches validation or the database. The
        // message says null, but the values being tested are zeros.
        if (lintFKCompany == 0 || rdrAdditionDeduction.lngFKDepartment == 0)
        {
          throw new ArgumentNullException("A foreign key in tblAdditionDeduction is null.");
        }
      }
      catch (Exception)
      {
        // Any exception from the lookups goes to the caller unchanged. The method returns true
        // only when both required keys are set.
        throw;
      }

      return blnSuccess;
    }

    /// <summary>
    /// SetRowDefaults for tblAdditionDeduction table
    /// </summary>
    /// <param name="rdrAdditionDeduction">AdditionDeduction row</param>
    /// <returns>true if successful, otherwise throws the exception to the code to handle</returns>
    public Boolean SetRowDefaults(ref dstAdditionDeduction.tblAdditionDeductionRow rdrAdditionDeduction)
    {
      Boolean blnSuccess = true;
      try
      {
        // Every foreign key starts at 0. SetAdditionDeductionForeignKeys then has to run, after
        // the company is assigned, to fill in the department and ledger.
        rdrAdditionDeduction.lngFKCompany = 0;
        rdrAdditionDeduction.lngFKGeneralLedger = 0;
        rdrAdditionDeduction.strDescription = "";
        rdrAdditionDeduction.strShortDesc = "";
        rdrAdditionDeduction.blnAddition = false;
        rdrAdditionDeduction.blnTax = false;
        rdrAdditionDeduction.blnNIC = false;
        rdrAdditionDeduction.blnPension = false;
        rdrAdditionDeduction.blnHoliday = false;
        rdrAdditionDeduction.blnGrossUp = false;
        rdrAdditionDeduction.dblMultiplier = 0.0;
        rdrAdditionDeduction.dblOptionalRate = 0.0;
        rdrAdditionDeduction.blnReducingBalance = false;
        rdrAdditionDeduction.blnCarryForwardDeficit = false;
        rdrAdditionDeduction.blnModifiable = false;
        rdrAdditionDeduction.blnDisplay = false;
        rdrAdditionDeduction.lngPayslipPriority = 0;
        // The locked, creation and modification dates all start at the shared default column
        // value, not the current time.
        rdrAdditionDeduction.dtmLockedDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
        rdrAdditionDeduction.strLockedBy = "";
        rdrAdditionDeduction.dtmCreationDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
        rdrAdditionDeduction.dtmModificationDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
        rdrAdditionDeduction.blnBACSDeduction = false;
        rdrAdditionDeduction.blnHolidayCredits = false;
        rdrAdditionDeduction.blnHolidayPay = false;
        rdrAdditionDeduction.lngFKCustomer = 0;
        rdrAdditionDeduction.lngFKBillingRate = 0;
        rdrAdditionDeduction.blnCISDedn = false;
        rdrAdditionDeduction.lngFKDepartment = 0;
        rdrAdditionDeduction.blnUmbrellaExp = false;
        rdrAdditionDeduction.blnVar = false;
        rdrAdditionDeduction.blnAttachableEarnings = false;
        rdrAdditionDeduction.blnQualifyingEarnings = false;
        rdrAdditionDeduction.blnSalaryExchange = false;
        // The WPK key and portal row status start at 0. GetRowsByWPKAdditionDeduction and
        // GetRowsByEnumPortalRowStatus can then find rows that still hold these defaults.
        rdrAdditionDeduction.lngWPKAdditionDeduction = 0;
        rdrAdditionDeduction.lngenmPortalRowStatus = 0;
      }
      catch (System.Data.SqlClient.SqlException exc)
      {
        // Setting the flag here has no effect because the exception is rethrown straight away.
        // Callers see either true or an exception.
        blnSuccess = false;
        throw exc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }

      return blnSuccess;
    }

    /// <summary>
    /// Regardless of data integrity, select a row from the DAL
    /// </summary>
    /// <param name="vintPK">tblAdditionDeduction table primary key</param>
    /// <param name="rdtAdditionDeduction">ADO.NET data table, passed by reference</param>
    /// <returns>true if successful, otherwise throws the exception to the code to handle</returns>
    public Boolean GetAdditionDeductionRow(int vintPK, ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
    {
      Boolean blnSuccess = true;
      clsDALAdditionDeduction lclsDALAdditionDeduction = new clsDALAdditionDeduction();
      try
      {
        // The result is whatever the data layer reports for this key. A key with no matching row
        // does not throw here.
        blnSuccess = lclsDALAdditionDeduction.SelectRow(vintPK, ref rdtAdditionDeduction);
      }
      catch (System.Data.SqlClient.SqlException exc)
      {
        blnSuccess = false;
        throw exc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Regardless of data integrity, select rows from the DAL
    /// </summary>
    /// <param name="rdtAdditionDeduction">ADO.NET data table, passed by reference</param>
    /// <returns>true if successful, otherwise throws the exception to the code to handle</returns>
    public Boolean GetAdditionDeductionRows(ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
    {
      Boolean blnSuccess = true;
      clsDALAdditionDeduction lclsDALAdditionDeduction = new clsDALAdditionDeduction();
      try
      {
        // Loads every row in the table, across all companies.
        blnSuccess = lclsDALAdditionDeduction.SelectRows(ref rdtAdditionDeduction);
      }
      catch (System.Data.SqlClient.SqlException exc)
      {
        blnSuccess = false;
        throw exc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Delete a row
    /// </summary>
    /// <param name="vintPK">tblAdditionDeduction table primary key</param>
    /// <returns>true if successful, otherwise throws the exception to the code to handle</returns>
    public Boolean DeleteAdditionDeductionRow(int vintPK)
    {
      Boolean blnSuccess = true;
      clsDALAdditionDeduction lclsDALAdditionDeduction = new clsDALAdditionDeduction();
      try
      {
        // Deletes a single row by primary key through the data layer. Nothing here checks whether
        // other tables still refer to it.
        blnSuccess = lclsDALAdditionDeduction.DeleteRow(vintPK);
      }
      catch (System.Data.SqlClient.SqlException exc)
      {
        blnSuccess = false;
        throw exc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Delete all rows
    /// </summary>
    /// <returns>true if successful, otherwise throws the exception to the code to handle</returns>
    public Boolean DeleteAdditionDeductionRows()
    {
      Boolean blnSuccess = true;
      clsDALAdditionDeduction lclsDALAdditionDeduction = new clsDALAdditionDeduction();
      try
      {
        // Removes every row in the table for all companies. No validation or company filter is
        // applied first.
        blnSuccess = lclsDALAdditionDeduction.DeleteRows();
      }
      catch (System.Data.SqlClient.SqlException exc)
      {
        blnSuccess = false;
        throw exc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Insert a row after passing validation
    /// </summary>
    /// <param name="vdrAdditionDeduction">tblAdditionDeduction row</param>
    /// <param name="rintPKRowJustInserted">new Primary key, passed by reference</param>
    /// <param name="rlsBLLMessage">BLL Message list object, passed by reference</param>
    /// <returns>true if successful, otherwise throws the exception to the code to handle</returns>
    public Boolean InsertRow(dstAdditionDeduction.tblAdditionDeductionRow vdrAdditionDeduction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
    {
      Boolean blnSuccess = true;
      clsDALAdditionDeduction lclsDALAdditionDeduction = new clsDALAdditionDeduction();
      clsAdditionDeductionValidate lclsAdditionDeductionValidate = new clsAdditionDeductionValidate();
      try
      {
        dstAdditionDeduction.tblAdditionDeductionRow ldrAdditionDeduction = vdrAdditionDeduction;
        // Validation adds its messages to the caller's list. The row is written only when
        // validation passes, so a false result with messages means nothing reached the database.
        if (lclsAdditionDeductionValidate.ValidateAdditionDeduction(ldrAdditionDeduction, ref rlsBLLMessage) == true)
        {
          ldrAdditionDeduction = vdrAdditionDeduction;
          // On success the data layer writes the new key into rintPKRowJustInserted. On a
          // validation failure the caller's value is left as it was.
          blnSuccess = lclsDALAdditionDeduction.InsertRow(ldrAdditionDeduction, ref rintPKRowJustInserted);
        }
        else
        {
          // A validation failure is reported as false, not as an exception. Callers must check
          // both the result and the message list.
          blnSuccess = false;
        }
      }
      catch (System.Data.SqlClient.SqlException exc)
      {
        blnSuccess = false;
        throw exc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Insert a row after passing validation
    /// </summary>
    /// <param name="vdrAdditionDeduction">tblAdditionDeduction row</param>
    /// <param name="rintPKRowJustInserted">new Primary key, passed by reference</param>
    /// <param name="rlsBLLMessage">BLL Message list object, passed by reference</param>
    /// <param name="rcnn">external db connection</param>
    /// <param name="rtrn">external db transaction</param>
    /// <returns>true if successful, otherwise throws the exception to the code to handle</returns>
    public Boolean InsertRow(dstAdditionDeduction.tblAdditionDeductionRow vdrAdditionDeduction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
    {
      Boolean blnSuccess = true;
      clsDALAdditionDeduction lclsDALAdditionDeduction = new clsDALAdditionDeduction();
      clsAdditionDeductionValidate lclsAdditionDeductionValidate = new clsAdditionDeductionValidate();
      try
      {
        dstAdditionDeduction.tblAdditionDeductionRow ldrAdditionDeduction = vdrAdditionDeduction;
        // Same rules as the plain insert, but the write joins the caller's connection and
        // transaction.
        if (lclsAdditionDeductionValidate.ValidateAdditionDeduction(ldrAdditionDeduction, ref rlsBLLMessage) == true)
        {
          ldrAdditionDeduction = vdrAdditionDeduction;
          // This method never commits or rolls back. The caller owns the transaction and decides
          // the outcome, including after a validation failure.
          blnSuccess = lclsDALAdditionDeduction.InsertRow(ldrAdditionDeduction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
        }
        else
        {
          blnSuccess = false;
        }
      }
      catch (System.Data.SqlClient.SqlException exc)
      {
        blnSuccess = false;
        throw exc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Update a row after passing validation
    /// </summary>
    /// <param name="vdrAdditionDeduction">tblAdditionDeduction row</param>
    /// <param name="rlsBLLMessage">BLL Message list object, passed by reference</param>
    /// <returns>true if successful, otherwise throws the exception to the code to handle</returns>
    public Boolean UpdateRow(dstAdditionDeduction.tblAdditionDeductionRow vdrAdditionDeduction, ref List<clsBLLMessage> rlsBLLMessage)
    {
      Boolean blnSuccess = true;
      clsDALAdditionDeduction lclsDALAdditionDeduction = new clsDALAdditionDeduction();
      clsAdditionDeductionValidate lclsAdditionDeductionValidate = new clsAdditionDeductionValidate();
      try
      {
        dstAdditionDeduction.tblAdditionDeductionRow ldrAdditionDeduction = vdrAdditionDeduction;
        // Updates are validated the same way as inserts, so a row that fails validation is never
        // written.
        if (lclsAdditionDeductionValidate.ValidateAdditionDeduction(ldrAdditionDeduction, ref rlsBLLMessage) == true)
        {
          ldrAdditionDeduction = vdrAdditionDeduction;
          // The row's own primary key identifies the record to update.
          blnSuccess = lclsDALAdditionDeduction.UpdateRow(ldrAdditionDeduction);
        }
        else
        {
          blnSuccess = false;
        }
      }
      catch (System.Data.SqlClient.SqlException exc)
      {
        blnSuccess = false;
        throw exc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Update a row after passing validation
    /// </summary>
    /// <param name="vdrAdditionDeduction">tblAdditionDeduction row</param>
    /// <param name="rlsBLLMessage">BLL Message list object, passed by reference</param>
    /// <param name="rcnn">external db connection</param>
    /// <param name="rtrn">external db transaction</param>
    /// <returns>true if successful, otherwise throws the exception to the code to handle</returns>
    public Boolean UpdateRow(dstAdditionDeduction.tblAdditionDeductionRow vdrAdditionDeduction, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
    {
      Boolean blnSuccess = true;
      clsDALAdditionDeduction lclsDALAdditionDeduction = new clsDALAdditionDeduction();
      clsAdditionDeductionValidate lclsAdditionDeductionValidate = new clsAdditionDeductionValidate();
      try
      {
        dstAdditionDeduction.tblAdditionDeductionRow ldrAdditionDeduction = vdrAdditionDeduction;
        // Same as the plain update, but inside the caller's transaction.
        if (lclsAdditionDeductionValidate.ValidateAdditionDeduction(ldrAdditionDeduction, ref rlsBLLMessage) == true)
        {
          ldrAdditionDeduction = vdrAdditionDeduction;
          // The caller must commit or roll back. This method does neither.
          blnSuccess = lclsDALAdditionDeduction.UpdateRow(ldrAdditionDeduction, ref rcnn, ref rtrn);
        }
        else
        {
          blnSuccess = false;
        }
      }
      catch (System.Data.SqlClient.SqlException exc)
      {
        blnSuccess = false;
        throw exc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Save a row by either inserting a new one or updating an existing row
    /// </summary>
    /// <param name="vdrAdditionDeduction">tblAdditionDeduction row</param>
    /// <param name="rintPKRowJustInserted">new Primary key, passed by reference</param>
    /// <param name="rlsBLLMessage">BLL Message list object, passed by reference</param>
    /// <returns>true if successful, otherwise throws the exception to the code to handle</returns>
    public Boolean SaveRow(dstAdditionDeduction.tblAdditionDeductionRow vdrAdditionDeduction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
    {
      Boolean blnSuccess = true;
      try
      {
        // A primary key above 0 marks an existing record and goes to update. A key of 0 or below
        // is treated as new and goes to insert.
        if (vdrAdditionDeduction.lngPKAdditionDeduction > 0)
        {
          dstAdditionDeduction.tblAdditionDeductionRow ldrAdditionDeduction = vdrAdditionDeduction;
          // On the update path rintPKRowJustInserted is not touched, so callers should not read a
          // new key from it after an update.
          blnSuccess = UpdateRow(ldrAdditionDeduction, ref rlsBLLMessage);
        }
        else
        {
          dstAdditionDeduction.tblAdditionDeductionRow ldrAdditionDeduction = vdrAdditionDeduction;
          // Only this path fills rintPKRowJustInserted with the generated key.
          blnSuccess = InsertRow(ldrAdditionDeduction, ref rintPKRowJustInserted, ref rlsBLLMessage);
        }
      }
      catch (System.Data.SqlClient.SqlException exc)
      {
        blnSuccess = false;
        throw exc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Save a row by either inserting a new one or updating an existing row
    /// </summary>
    /// <param name="vdrAdditionDeduction">tblAdditionDeduction row</param>
    /// <param name="rintPKRowJustInserted">new Primary key, passed by reference</param>
    /// <param name="rlsBLLMessage">BLL Message list object, passed by reference</param>
    /// <param name="rcnn">external db connection</param>
    /// <param name="rtrn">external db transaction</param>
    /// <returns>true if successful, otherwise throws the exception to the code to handle</returns>
    public Boolean SaveRow(dstAdditionDeduction.tblAdditionDeductionRow vdrAdditionDeduction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
    {
      Boolean blnSuccess = true;
      try
      {
        // Same insert-or-update rule as the plain SaveRow. Both paths run inside the caller's
        // connection and transaction.
        if (vdrAdditionDeduction.lngPKAdditionDeduction > 0)
        {
          dstAdditionDeduction.tblAdditionDeductionRow ldrAdditionDeduction = vdrAdditionDeduction;
          // The update joins the caller's transaction, and the caller stays responsible for
          // committing it.
          blnSuccess = UpdateRow(ldrAdditionDeduction, ref rlsBLLMessage, ref rcnn, ref rtrn);
        }
        else
        {
          dstAdditionDeduction.tblAdditionDeductionRow ldrAdditionDeduction = vdrAdditionDeduction;
          // The insert joins the same transaction, so its new key is only permanent once the
          // caller commits.
          blnSuccess = InsertRow(ldrAdditionDeduction, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
        }
      }
      catch (System.Data.SqlClient.SqlException exc)
      {
        blnSuccess = false;
        throw exc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Get rows by the FK stored value, passed in by parameter
    /// </summary>
    /// <param name="vintFK">key to selection retreival</param>
    /// <param name="rdtAdditionDeduction">tblAdditionDeduction datatable, passed by reference</param>
    /// <returns>true if successful, otherwise throws the exception to the code to handle</returns>
    public Boolean GetRowsByFKCompany(int vintFK, ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
    {
      Boolean blnSuccess = true;
      clsDALAdditionDeduction lclsDALAdditionDeduction = new clsDALAdditionDeduction();
      try
      {
        // Returns all rows for one company. A company with no rows gives whatever the data layer
        // reports for an empty selection.
        blnSuccess = lclsDALAdditionDeduction.SelectByFKCompany(vintFK, ref rdtAdditionDeduction);
      }
      catch (System.Data.SqlClient.SqlException exc)
      {
        blnSuccess = false;
        throw exc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Get rows by the FK stored value, passed in by parameter
    /// </summary>
    /// <param name="vintFK">key to selection retreival</param>
    /// <param name="rdtAdditionDeduction">tblAdditionDeduction datatable, passed by reference</param>
    /// <returns>true if successful, otherwise throws the exception to the code to handle</returns>
    public Boolean GetRowsByFKGeneralLedger(int vintFK, ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
    {
      Boolean blnSuccess = true;
      clsDALAdditionDeduction lclsDALAdditionDeduction = new clsDALAdditionDeduction();
      try
      {
        // Finds rows linked to a given ledger. This can be useful before deleting or changing that
        // ledger.
        blnSuccess = lclsDALAdditionDeduction.SelectByFKGeneralLedger(vintFK, ref rdtAdditionDeduction);
      }
      catch (System.Data.SqlClient.SqlException exc)
      {
        blnSuccess = false;
        throw exc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Get rows by the FK stored value, passed in by parameter
    /// </summary>
    /// <param name="vintFK">key to selection retreival</param>
    /// <param name="rdtAdditionDeduction">tblAdditionDeduction datatable, passed by reference</param>
    /// <returns>true if successful, otherwise throws the exception to the code to handle</returns>
    public Boolean GetRowsByFKCustomer(int vintFK, ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
    {
      Boolean blnSuccess = true;
      clsDALAdditionDeduction lclsDALAdditionDeduction = new clsDALAdditionDeduction();
      try
      {
        // Finds rows by customer. New rows set through SetAdditionDeductionForeignKeys always have
        // customer 0.
        blnSuccess = lclsDALAdditionDeduction.SelectByFKCustomer(vintFK, ref rdtAdditionDeduction);
      }
      catch (System.Data.SqlClient.SqlException exc)
      {
        blnSuccess = false;
        throw exc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Get rows by the FK stored value, passed in by parameter
    /// </summary>
    /// <param name="vintFK">key to selection retreival</param>
    /// <param name="rdtAdditionDeduction">tblAdditionDeduction datatable, passed by reference</param>
    /// <returns>true if successful, otherwise throws the exception to the code to handle</returns>
    public Boolean GetRowsByFKBillingRate(int vintFK, ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
    {
      Boolean blnSuccess = true;
      clsDALAdditionDeduction lclsDALAdditionDeduction = new clsDALAdditionDeduction();
      try
      {
        // Finds rows by billing rate. New rows set through SetAdditionDeductionForeignKeys always
        // have billing rate 0.
        blnSuccess = lclsDALAdditionDeduction.SelectByFKBillingRate(vintFK, ref rdtAdditionDeduction);
      }
      catch (System.Data.SqlClient.SqlException exc)
      {
        blnSuccess = false;
        throw exc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Get rows by the FK stored value, passed in by parameter
    /// </summary>
    /// <param name="vintFK">key to selection retreival</param>
    /// <param name="rdtAdditionDeduction">tblAdditionDeduction datatable, passed by reference</param>
    /// <returns>true if successful, otherwise throws the exception to the code to handle</returns>
    public Boolean GetRowsByFKDepartment(int vintFK, ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
    {
      Boolean blnSuccess = true;
      clsDALAdditionDeduction lclsDALAdditionDeduction = new clsDALAdditionDeduction();
      try
      {
        // Finds rows linked to a department, including the company's default "None" department.
        blnSuccess = lclsDALAdditionDeduction.SelectByFKDepartment(vintFK, ref rdtAdditionDeduction);
      }
      catch (System.Data.SqlClient.SqlException exc)
      {
        blnSuccess = false;
        throw exc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Get rows by the FK stored value, passed in by parameter
    /// </summary>
    /// <param name="venm">key to selection retreival</param>
    /// <param name="rdtAdditionDeduction">tblAdditionDeduction datatable, passed by reference</param>
    /// <returns>true if successful, otherwise throws the exception to the code to handle</returns>
    public Boolean GetRowsByEnumPortalRowStatus(int venm, ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
    {
      Boolean blnSuccess = true;
      clsDALAdditionDeduction lclsDALAdditionDeduction = new clsDALAdditionDeduction();
      try
      {
        // The status is passed as a plain int, so the caller must use the same numbering as the
        // stored column.
        blnSuccess = lclsDALAdditionDeduction.SelectByEnumPortalRowStatus(venm, ref rdtAdditionDeduction);
      }
      catch (System.Data.SqlClient.SqlException exc)
      {
        blnSuccess = false;
        throw exc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Get rows by the FK stored value, passed in by parameter
    /// </summary>
    /// <param name="vlngWPK">key to selection retreival</param>
    /// <param name="rdtAdditionDeduction">tblAdditionDeduction datatable, passed by reference</param>
    /// <returns>true if successful, otherwise throws the exception to the code to handle</returns>
    public Boolean GetRowsByWPKAdditionDeduction(int vlngWPK, ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
    {
      Boolean blnSuccess = true;
      clsDALAdditionDeduction lclsDALAdditionDeduction = new clsDALAdditionDeduction();
      try
      {
        // Selects by the WPK column rather than the primary key, so more than one row may come
        // back.
        blnSuccess = lclsDALAdditionDeduction.SelectByWPKAdditionDeduction(vlngWPK, ref rdtAdditionDeduction);
      }
      catch (System.Data.SqlClient.SqlException exc)
      {
        blnSuccess = false;
        throw exc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Delete rows by the FK stored value, passed in by parameter
    /// </summary>
    /// <param name="vintFK">key to deletion</param>
    /// <returns>true if successful, otherwise throws the exception to the code to handle</returns>
    public Boolean DeleteRowsByFKCompany(int vintFK)
    {
      Boolean blnSuccess = true;
      clsDALAdditionDeduction lclsDALAdditionDeduction = new clsDALAdditionDeduction();
      try
      {
        // Deletes every row belonging to the company in one call, with no validation first.
        blnSuccess = lclsDALAdditionDeduction.DeleteByFKCompany(vintFK);
      }
      catch (System.Data.SqlClient.SqlException exc)
      {
        blnSuccess = false;
        throw exc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Delete rows by the FK stored value, passed in by parameter
    /// </summary>
    /// <param name="vintFK">key to deletion</param>
    /// <returns>true if successful, otherwise throws the exception to the code to handle</returns>
    public Boolean DeleteRowsByFKGeneralLedger(int vintFK)
    {
      Boolean blnSuccess = true;
      clsDALAdditionDeduction lclsDALAdditionDeduction = new clsDALAdditionDeduction();
      try
      {
        // Deletes every row that refers to the given ledger.
        blnSuccess = lclsDALAdditionDeduction.DeleteByFKGeneralLedger(vintFK);
      }
      catch (System.Data.SqlClient.SqlException exc)
      {
        blnSuccess = false;
        throw exc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Delete rows by the FK stored value, passed in by parameter
    /// </summary>
    /// <param name="vintFK">key to deletion</param>
    /// <returns>true if successful, otherwise throws the exception to the code to handle</returns>
    public Boolean DeleteRowsByFKCustomer(int vintFK)
    {
      Boolean blnSuccess = true;
      clsDALAdditionDeduction lclsDALAdditionDeduction = new clsDALAdditionDeduction();
      try
      {
        // Deletes every row that refers to the given customer. Passing 0 matches rows that have no
        // customer linked.
        blnSuccess = lclsDALAdditionDeduction.DeleteByFKCustomer(vintFK);
      }
      catch (System.Data.SqlClient.SqlException exc)
      {
        blnSuccess = false;
        throw exc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Delete rows by the FK stored value, passed in by parameter
    /// </summary>
    /// <param name="vintFK">key to deletion</param>
    /// <returns>true if successful, otherwise throws the exception to the code to handle</returns>
    public Boolean DeleteRowsByFKBillingRate(int vintFK)
    {
      Boolean blnSuccess = true;
      clsDALAdditionDeduction lclsDALAdditionDeduction = new clsDALAdditionDeduction();
      try
      {
        // Deletes every row that refers to the given billing rate. Passing 0 matches rows that
        // have no billing rate linked.
        blnSuccess = lclsDALAdditionDeduction.DeleteByFKBillingRate(vintFK);
      }
      catch (System.Data.SqlClient.SqlException exc)
      {
        blnSuccess = false;
        throw exc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Delete rows by the FK stored value, passed in by parameter
    /// </summary>
    /// <param name="vintFK">key to deletion</param>
    /// <returns>true if successful, otherwise throws the exception to the code to handle</returns>
    public Boolean DeleteRowsByFKDepartment(int vintFK)
    {
      Boolean blnSuccess = true;
      clsDALAdditionDeduction lclsDALAdditionDeduction = new clsDALAdditionDeduction();
      try
      {
        // Deletes every row that refers to the given department, including rows linked to a
        // company's default department.
        blnSuccess = lclsDALAdditionDeduction.DeleteByFKDepartment(vintFK);
      }
      catch (System.Data.SqlClient.SqlException exc)
      {
        blnSuccess = false;
        throw exc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }
  }
}
