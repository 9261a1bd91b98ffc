/*
 * Business-layer wrapper for employee addition/deduction rows that forwards each call to a new
 * clsDALEmployeeAdditionDeduction instead of touching the database itself. Reads, deletes and the
 * foreign-key lookups pass straight through. InsertRow and UpdateRow first run
 * clsEmployeeAdditionDeductionValidate and stop with false if it rejects the row. SaveRow chooses
 * between update and insert from the row's key and skips validation. Each write has a second
 * overload that reuses the caller's SqlConnection and SqlTransaction, leaving commit, rollback and
 * closing to the caller. Every catch rethrows, so a false return means only a rejected row or a
 * false data-layer result.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Has no fields: every method builds its own data-layer object and, for validated writes, its
    /// own validator, so an instance carries nothing from one call to the next.
    /// </summary>
    public class clsEmployeeAdditionDeduction

    {
    /// <summary>
    /// Loads the row with key vintPK; the table goes to SelectRow by ref, so the caller reads the
    /// result from whatever table the data layer leaves in rdtEmployeeAdditionDeduction.
    /// </summary>
    public bool GetEmployeeAdditionDeductionRow(int vintPK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction) 

    {
        bool blnSuccess = true;
        clsDALEmployeeAdditionDeduction objDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
        // Both catch blocks rethrow, so a SqlException or any other exception reaches the caller
        // and the return below runs only after a normal data-layer call.
        try

        {blnSuccess = objDALEmployeeAdditionDeduction.SelectRow(vintPK, ref rdtEmployeeAdditionDeduction) ;}
        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
    }



    /// <summary>
    /// Unfiltered read; which rows arrive and in what order is decided entirely by SelectRows in
    /// the data layer.
    /// </summary>
    public bool GetEmployeeAdditionDeductionRows( ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction) 

    {
        bool blnSuccess = true;
        clsDALEmployeeAdditionDeduction objDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
        try

        {blnSuccess = objDALEmployeeAdditionDeduction.SelectRows( ref rdtEmployeeAdditionDeduction );}
        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
    }



    /// <summary>
    /// Deletes the row with key vintPK and returns the data layer's result unchanged; a missing key
    /// is handled however DeleteRow handles it.
    /// </summary>
    public bool DeleteEmployeeAdditionDeductionRow(int vintPK)

    {
      bool blnSuccess = true;
      clsDALEmployeeAdditionDeduction objDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
      try

      {blnSuccess = objDALEmployeeAdditionDeduction.DeleteRow(vintPK);}

      catch (SqlException SqlExceptionErr)

      {blnSuccess = false; throw SqlExceptionErr;}

      catch (Exception ExceptionErr)

      {blnSuccess = false;throw ExceptionErr; }

      return blnSuccess;
    }


    /// <summary>
    /// Removes every row the data layer's DeleteRows targets, with no confirmation or validation at
    /// this level, so callers must guard its use.
    /// </summary>
    public bool DeleteEmployeeAdditionDeductionRows()
    {
      bool blnSuccess = true;
      clsDALEmployeeAdditionDeduction objDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
      try

      {blnSuccess = objDALEmployeeAdditionDeduction.DeleteRows();}

      catch (SqlException SqlExceptionErr)

      {blnSuccess = false; throw SqlExceptionErr;}

      catch (Exception ExceptionErr)

      {blnSuccess = false;throw ExceptionErr; }

      return blnSuccess;
    }



    /// <summary>
    /// Runs the validator first; the data layer's InsertRow, and with it any value written to
    /// rintPKRowJustInserted, is reached only when validation returns true.
    /// </summary>
    public bool InsertRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)

    {
        bool blnSuccess = true;
        clsDALEmployeeAdditionDeduction objDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
        clsEmployeeAdditionDeductionValidate objEmployeeAdditionDeductionValidate = new clsEmployeeAdditionDeductionValidate();
        try

        {
           // A false result skips the data layer and returns false; rlsBLLMessage goes by ref so
           // the caller can read whatever messages the validator left.
           if (objEmployeeAdditionDeductionValidate.ValidateEmployeeAdditionDeduction(vdrEmployeeAdditionDeduction, ref rlsBLLMessage))
           {
               blnSuccess = objDALEmployeeAdditionDeduction.InsertRow(vdrEmployeeAdditionDeduction, ref rintPKRowJustInserted);
           }
             else
           {blnSuccess = false;}
        }
        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
    }




    /// <summary>
    /// Transactional InsertRow: validation is the same, but the insert runs on rcnn and rtrn
    /// supplied by the caller, so a later rollback by the caller can undo it.
    /// </summary>
    public bool InsertRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)

    {
        bool blnSuccess = true;
        clsDALEmployeeAdditionDeduction objDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
        clsEmployeeAdditionDeductionValidate objEmployeeAdditionDeductionValidate = new clsEmployeeAdditionDeductionValidate();
        try

        {
            if (objEmployeeAdditionDeductionValidate.ValidateEmployeeAdditionDeduction(vdrEmployeeAdditionDeduction, ref rlsBLLMessage))
            {
                // The connection and transaction are handed on by ref and never closed, committed
                // or rolled back here.
                blnSuccess = objDALEmployeeAdditionDeduction.InsertRow(vdrEmployeeAdditionDeduction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
            }
            else
            { blnSuccess = false; }

        }
        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
    }



     /// <summary>
     /// Validates, then updates through the data layer's own connection; no key comes back because
     /// the row already holds one.
     /// </summary>
     public bool UpdateRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref List<clsBLLMessage> rlsBLLMessage)
     {
        bool blnSuccess = true;
        clsDALEmployeeAdditionDeduction objDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
        clsEmployeeAdditionDeductionValidate objEmployeeAdditionDeductionValidate = new clsEmployeeAdditionDeductionValidate();
        try

        {
            if (objEmployeeAdditionDeductionValidate.ValidateEmployeeAdditionDeduction(vdrEmployeeAdditionDeduction, ref rlsBLLMessage))
            {
                blnSuccess = objDALEmployeeAdditionDeduction.UpdateRow(vdrEmployeeAdditionDeduction);
            }
            else
            { blnSuccess = false; }

        }
        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
     }


     /// <summary>
     /// Transactional UpdateRow, letting the caller group this update with other writes on the same
     /// rcnn and rtrn.
     /// </summary>
     public bool UpdateRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
     {
        bool blnSuccess = true;
        clsDALEmployeeAdditionDeduction objDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
        clsEmployeeAdditionDeductionValidate objEmployeeAdditionDeductionValidate = new clsEmployeeAdditionDeductionValidate();
        try

        {
            if (objEmployeeAdditionDeductionValidate.ValidateEmployeeAdditionDeduction(vdrEmployeeAdditionDeduction, ref rlsBLLMessage ))
            {
                blnSuccess = objDALEmployeeAdditionDeduction.UpdateRow(vdrEmployeeAdditionDeduction, ref rcnn, ref rtrn);
            }
            else
            { blnSuccess = false; }

        }
        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
     }






    /// <summary>
    /// Saves without validation: the row key alone picks update or insert, and rlsBLLMessage is
    /// accepted but never passed on or changed.
    /// </summary>
    public bool SaveRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)

    {
        bool blnSuccess = true;
        clsDALEmployeeAdditionDeduction objDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
        try

        {
            // Key test: lngPKEmployeeAdditionDeduction of 7 is an existing row and goes to
            // UpdateRow, while 0 or any negative value goes to InsertRow, the only branch that can
            // set rintPKRowJustInserted.
            if (vdrEmployeeAdditionDeduction.lngPKEmployeeAdditionDeduction > 0)
            {blnSuccess = objDALEmployeeAdditionDeduction.UpdateRow(vdrEmployeeAdditionDeduction);}
            else
            { blnSuccess = objDALEmployeeAdditionDeduction.InsertRow(vdrEmployeeAdditionDeduction, ref rintPKRowJustInserted); }

        }


        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
    }





    /// <summary>
    /// Transactional SaveRow with the same key test; both branches pass rcnn and rtrn by ref to the
    /// data layer.
    /// </summary>
    public bool SaveRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)

    {
        bool blnSuccess = true;
        clsDALEmployeeAdditionDeduction objDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
        try

        {
            // Because only the insert branch receives rintPKRowJustInserted, after an update it
            // still holds the value the caller passed in.
            if (vdrEmployeeAdditionDeduction.lngPKEmployeeAdditionDeduction > 0)
            {blnSuccess = objDALEmployeeAdditionDeduction.UpdateRow(vdrEmployeeAdditionDeduction, ref rcnn, ref rtrn);}
            else
            {blnSuccess = objDALEmployeeAdditionDeduction.InsertRow(vdrEmployeeAdditionDeduction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);}

        }

        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
    }




   // Functions by FK
   public bool GetRowsByFKAdditionDeduction(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction) 

   {
        // Fills rdtEmployeeAdditionDeduction with the rows whose addition/deduction foreign key
        // equals vintFK, via SelectByFKAdditionDeduction.
        bool blnSuccess = true;
        clsDALEmployeeAdditionDeduction objDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

        try

        {blnSuccess = objDALEmployeeAdditionDeduction.SelectByFKAdditionDeduction(vintFK, ref rdtEmployeeAdditionDeduction);}
        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
   }



   /// <summary>
   /// Same lookup keyed on the employee foreign key; the result arrives through the by-ref table.
   /// </summary>
   public bool GetRowsByFKEmployee(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction) 

   {
        bool blnSuccess = true;
        clsDALEmployeeAdditionDeduction objDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

        try

        {blnSuccess = objDALEmployeeAdditionDeduction.SelectByFKEmployee(vintFK, ref rdtEmployeeAdditionDeduction);}
        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
   }



   /// <summary>
   /// Same lookup keyed on the LUPaymentMethod foreign key.
   /// </summary>
   public bool GetRowsByFKLUPaymentMethod(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction) 

   {
        bool blnSuccess = true;
        clsDALEmployeeAdditionDeduction objDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

        try

        {blnSuccess = objDALEmployeeAdditionDeduction.SelectByFKLUPaymentMethod(vintFK, ref rdtEmployeeAdditionDeduction);}
        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
   }



   /// <summary>
   /// Same lookup keyed on the bank account foreign key.
   /// </summary>
   public bool GetRowsByFKBankAccount(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction) 

   {
        bool blnSuccess = true;
        clsDALEmployeeAdditionDeduction objDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

        try

        {blnSuccess = objDALEmployeeAdditionDeduction.SelectByFKBankAccount(vintFK, ref rdtEmployeeAdditionDeduction);}
        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
   }



   /// <summary>
   /// Same lookup keyed on the customer foreign key.
   /// </summary>
   public bool GetRowsByFKCustomer(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction) 

   {
        bool blnSuccess = true;
        clsDALEmployeeAdditionDeduction objDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

        try

        {blnSuccess = objDALEmployeeAdditionDeduction.SelectByFKCustomer(vintFK, ref rdtEmployeeAdditionDeduction);}
        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
   }



   /// <summary>
   /// Same lookup keyed on the billing rate foreign key.
   /// </summary>
   public bool GetRowsByFKBillingRate(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction) 

   {
        bool blnSuccess = true;
        clsDALEmployeeAdditionDeduction objDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

        try

        {blnSuccess = objDALEmployeeAdditionDeduction.SelectByFKBillingRate(vintFK, ref rdtEmployeeAdditionDeduction);}
        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
    }




   /// <summary>
   /// Same lookup keyed on the general ledger foreign key.
   /// </summary>
   public bool GetRowsByFKGeneralLedger(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction) 

   {
        bool blnSuccess = true;
        clsDALEmployeeAdditionDeduction objDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

        try

        {blnSuccess = objDALEmployeeAdditionDeduction.SelectByFKGeneralLedger(vintFK, ref rdtEmployeeAdditionDeduction);}
        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
   }



   /// <summary>
   /// Same lookup keyed on the department foreign key; like the other lookups, vintFK goes to the
   /// data layer unchecked.
   /// </summary>
   public bool GetRowsByFKDepartment(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction) 

   {
        bool blnSuccess = true;
        clsDALEmployeeAdditionDeduction objDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

        try

        {blnSuccess = objDALEmployeeAdditionDeduction.SelectByFKDepartment(vintFK, ref rdtEmployeeAdditionDeduction);}
        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
   }




   /// <summary>
   /// Deletes every row whose addition/deduction foreign key equals vintFK through
   /// DeleteByFKAdditionDeduction; it takes no connection or transaction, so it cannot join a
   /// caller's transaction.
   /// </summary>
   public bool DeleteRowsByFKAdditionDeduction(int vintFK)

   {
       bool blnSuccess = true;
       clsDALEmployeeAdditionDeduction objDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
        try

        {blnSuccess = objDALEmployeeAdditionDeduction.DeleteByFKAdditionDeduction(vintFK);}

        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
   }



   /// <summary>
   /// Bulk delete by employee foreign key; returns the data layer's result and rethrows any
   /// exception.
   /// </summary>
   public bool DeleteRowsByFKEmployee(int vintFK)

   {
       bool blnSuccess = true;
       clsDALEmployeeAdditionDeduction objDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
        try

        {blnSuccess = objDALEmployeeAdditionDeduction.DeleteByFKEmployee(vintFK);}

        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
   }



   /// <summary>
   /// Bulk delete by LUPaymentMethod foreign key.
   /// </summary>
   public bool DeleteRowsByFKLUPaymentMethod(int vintFK)

   {
       bool blnSuccess = true;
       clsDALEmployeeAdditionDeduction objDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
        try

        {blnSuccess = objDALEmployeeAdditionDeduction.DeleteByFKLUPaymentMethod(vintFK);}

        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
   }




   /// <summary>
   /// Bulk delete by bank account foreign key.
   /// </summary>
   public bool DeleteRowsByFKBankAccount(int vintFK)

   {
       bool blnSuccess = true;
       clsDALEmployeeAdditionDeduction objDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
        try

        {blnSuccess = objDALEmployeeAdditionDeduction.DeleteByFKBankAccount(vintFK);}

        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
   }




   /// <summary>
   /// Bulk delete by customer foreign key.
   /// </summary>
   public bool DeleteRowsByFKCustomer(int vintFK)

   {
       bool blnSuccess = true;
       clsDALEmployeeAdditionDeduction objDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
        try

        {blnSuccess = objDALEmployeeAdditionDeduction.DeleteByFKCustomer(vintFK);}

        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
   }



   /// <summary>
   /// Bulk delete by billing rate foreign key.
   /// </summary>
   public bool DeleteRowsByFKBillingRate(int vintFK)

   {
       bool blnSuccess = true;
       clsDALEmployeeAdditionDeduction objDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
        try

        {blnSuccess = objDALEmployeeAdditionDeduction.DeleteByFKBillingRate(vintFK);}

        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
   }




   /// <summary>
   /// Bulk delete by general ledger foreign key.
   /// </summary>
   public bool DeleteRowsByFKGeneralLedger(int vintFK)

   {
       bool blnSuccess = true;
       clsDALEmployeeAdditionDeduction objDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
        try

        {blnSuccess = objDALEmployeeAdditionDeduction.DeleteByFKGeneralLedger(vintFK);}

        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
   }




   /// <summary>
   /// Bulk delete by department foreign key; like the other FK deletes, it does no validation and
   /// no check that vintFK is positive.
   /// </summary>
   public bool DeleteRowsByFKDepartment(int vintFK)

   {
       bool blnSuccess = true;
       clsDALEmployeeAdditionDeduction objDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
        try

        {blnSuccess = objDALEmployeeAdditionDeduction.DeleteByFKDepartment(vintFK);}

        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
   }




   }
};
