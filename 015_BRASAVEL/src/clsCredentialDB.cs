/*
 * Business-layer wrapper for the credential table that forwards each call to a new
 * clsDALCredentialDB, so the class keeps no state between calls. Reads and deletes go straight
 * through. InsertRow and UpdateRow first run clsCredentialDBValidate and skip the data layer when
 * it rejects the row. SaveRow picks insert or update from the row's key without validating.
 * Overloads taking a SqlConnection and SqlTransaction hand them on unchanged, so the caller opens,
 * commits, rolls back and closes them. Exceptions are rethrown, so false comes only from a
 * rejected row or a false data-layer result.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsCredentialDB

    {
    /// <summary>
    /// Looks up one row by key; the table is passed to the data layer by ref, so the caller reads
    /// the result from whatever table is left in rdtCredentialDB.
    /// </summary>
    public bool GetCredentialDBRow(int vintPK, ref dstCredentialDB.tblCredentialDBDataTable rdtCredentialDB) 

    {
        // Takes the data layer's answer; if an exception occurs it propagates to the caller
        // instead of turning into a false return.
        bool blnSuccess = true;
        clsDALCredentialDB objDALCredentialDB = new clsDALCredentialDB();
        try

        {blnSuccess = objDALCredentialDB.SelectRow(vintPK, ref rdtCredentialDB) ;}
        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
    }



    /// <summary>
    /// Same pattern as GetCredentialDBRow but with no key, so SelectRows in the data layer alone
    /// decides which rows fill the table.
    /// </summary>
    public bool GetCredentialDBRows( ref dstCredentialDB.tblCredentialDBDataTable rdtCredentialDB) 

    {
        bool blnSuccess = true;
        clsDALCredentialDB objDALCredentialDB = new clsDALCredentialDB();
        try

        {blnSuccess = objDALCredentialDB.SelectRows( ref rdtCredentialDB );}
        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
    }



    /// <summary>
    /// Deletes by key and returns what the data layer reports; a database error arrives as a thrown
    /// SqlException, not as false.
    /// </summary>
    public bool DeleteCredentialDBRow(int vintPK)

    {
      bool blnSuccess = true;
      clsDALCredentialDB objDALCredentialDB = new clsDALCredentialDB();
      try

      {blnSuccess = objDALCredentialDB.DeleteRow(vintPK);}

      catch (SqlException SqlExceptionErr)

      {blnSuccess = false; throw SqlExceptionErr;}

      catch (Exception ExceptionErr)

      {blnSuccess = false;throw ExceptionErr; }

      return blnSuccess;
    }


    /// <summary>
    /// Takes no filter, so whatever the data layer's DeleteRows removes is removed in one call with
    /// no check at this level.
    /// </summary>
    public bool DeleteCredentialDBRows()
    {
      bool blnSuccess = true;
      clsDALCredentialDB objDALCredentialDB = new clsDALCredentialDB();
      try

      {blnSuccess = objDALCredentialDB.DeleteRows();}

      catch (SqlException SqlExceptionErr)

      {blnSuccess = false; throw SqlExceptionErr;}

      catch (Exception ExceptionErr)

      {blnSuccess = false;throw ExceptionErr; }

      return blnSuccess;
    }



    /// <summary>
    /// Validation gates the insert, and the new key comes back through rintPKRowJustInserted only
    /// when the validator passes and the data layer inserts.
    /// </summary>
    public bool InsertRow(dstCredentialDB.tblCredentialDBRow vdrCredentialDB, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)

    {
        bool blnSuccess = true;
        clsDALCredentialDB objDALCredentialDB = new clsDALCredentialDB();
        clsCredentialDBValidate objCredentialDBValidate = new clsCredentialDBValidate();
        try

        {
           // On a false result the data layer is never called and the method returns false;
           // rlsBLLMessage is passed by ref so the caller sees what the validator added.
           if (objCredentialDBValidate.ValidateCredentialDB(vdrCredentialDB, ref rlsBLLMessage))
           {
               blnSuccess = objDALCredentialDB.InsertRow(vdrCredentialDB, ref rintPKRowJustInserted);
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
    /// Same as the other InsertRow but runs on the caller's connection and transaction, so several
    /// writes can share one transaction; nothing here commits or rolls back.
    /// </summary>
    public bool InsertRow(dstCredentialDB.tblCredentialDBRow vdrCredentialDB, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)

    {
        bool blnSuccess = true;
        clsDALCredentialDB objDALCredentialDB = new clsDALCredentialDB();
        clsCredentialDBValidate objCredentialDBValidate = new clsCredentialDBValidate();
        try

        {
            if (objCredentialDBValidate.ValidateCredentialDB(vdrCredentialDB, ref rlsBLLMessage))
            {
                blnSuccess = objDALCredentialDB.InsertRow(vdrCredentialDB, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
     /// Validates, then updates; no key is returned because the row already carries its own.
     /// </summary>
     public bool UpdateRow(dstCredentialDB.tblCredentialDBRow vdrCredentialDB, ref List<clsBLLMessage> rlsBLLMessage)
     {
        bool blnSuccess = true;
        clsDALCredentialDB objDALCredentialDB = new clsDALCredentialDB();
        clsCredentialDBValidate objCredentialDBValidate = new clsCredentialDBValidate();
        try

        {
            if (objCredentialDBValidate.ValidateCredentialDB(vdrCredentialDB, ref rlsBLLMessage))
            {
                blnSuccess = objDALCredentialDB.UpdateRow(vdrCredentialDB);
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
     /// Transactional UpdateRow; rcnn and rtrn pass through by ref and this method neither opens
     /// nor ends them.
     /// </summary>
     public bool UpdateRow(dstCredentialDB.tblCredentialDBRow vdrCredentialDB, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
     {
        bool blnSuccess = true;
        clsDALCredentialDB objDALCredentialDB = new clsDALCredentialDB();
        clsCredentialDBValidate objCredentialDBValidate = new clsCredentialDBValidate();
        try

        {
            if (objCredentialDBValidate.ValidateCredentialDB(vdrCredentialDB, ref rlsBLLMessage ))
            {
                blnSuccess = objDALCredentialDB.UpdateRow(vdrCredentialDB, ref rcnn, ref rtrn);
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
    /// Chooses insert or update from the row key and calls the data layer directly, so no
    /// validation runs and rlsBLLMessage is left as given.
    /// </summary>
    public bool SaveRow(dstCredentialDB.tblCredentialDBRow vdrCredentialDB, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)

    {
        bool blnSuccess = true;
        clsDALCredentialDB objDALCredentialDB = new clsDALCredentialDB();
        try

        {
            // A key above zero means an existing row: lngPKCredentialDB 42 goes to UpdateRow,
            // while 0 or a negative value goes to InsertRow, and only that branch writes
            // rintPKRowJustInserted.
            if (vdrCredentialDB.lngPKCredentialDB > 0)
            {blnSuccess = objDALCredentialDB.UpdateRow(vdrCredentialDB);}
            else
            { blnSuccess = objDALCredentialDB.InsertRow(vdrCredentialDB, ref rintPKRowJustInserted); }

        }


        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
    }





    /// <summary>
    /// Transactional SaveRow with the same key test; both branches use the caller's rcnn and rtrn.
    /// </summary>
    public bool SaveRow(dstCredentialDB.tblCredentialDBRow vdrCredentialDB, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)

    {
        bool blnSuccess = true;
        clsDALCredentialDB objDALCredentialDB = new clsDALCredentialDB();
        try

        {
            if (vdrCredentialDB.lngPKCredentialDB > 0)
            {blnSuccess = objDALCredentialDB.UpdateRow(vdrCredentialDB, ref rcnn, ref rtrn);}
            else
            {blnSuccess = objDALCredentialDB.InsertRow(vdrCredentialDB, ref rintPKRowJustInserted, ref rcnn, ref rtrn);}

        }

        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
    }




   // Functions by FK
   public bool GetRowsByFKAccount(int vintFK, ref dstCredentialDB.tblCredentialDBDataTable rdtCredentialDB) 

   {
        bool blnSuccess = true;
        clsDALCredentialDB objDALCredentialDB = new clsDALCredentialDB();

        // Fills rdtCredentialDB with the rows whose account foreign key equals vintFK, through the
        // data layer's SelectByFKAccount.
        try

        {blnSuccess = objDALCredentialDB.SelectByFKAccount(vintFK, ref rdtCredentialDB);}
        catch (SqlException SqlExceptionErr)

        {blnSuccess = false; throw SqlExceptionErr;}

        catch (Exception ExceptionErr)

        {blnSuccess = false;throw ExceptionErr; }

        return blnSuccess;
   }




   }
};
