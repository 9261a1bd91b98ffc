using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
   /// <summary>
   /// This is the business layer for FBIRegistration. It calls the 
   /// data access layer and executes insert, select, update, delete
   /// requests by the user interface.
   /// </summary>
   public class clsFBIRegistration
   {         
      /// <summary>
      /// This function gets FBIRegistration data
      /// </summary> 
      /// <param name="vintPK">FBIRegistration Primary Key to restrict rows to select</param>
      /// <param name="rdtFBIRegistration">Strongly typed collection of Form 'typed' FBIRegistration rows returned from data source</param>
      /// <returns>true on success, false on failure</returns>
      public bool GetFBIRegistrationRow(Int32 vintPK, ref dstFBIRegistration.tblFBIRegistrationDataTable rdtFBIRegistration)
      {
         // The flag starts true and is set false only by the data layer's result. Both catch
         // blocks rethrow, so their assignments to false never reach the caller. A database error
         // arrives as an exception, not as a false return.
         bool blnSuccessValue = true;
         clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();
         try
         {
            blnSuccessValue = objDALFBIRegistration.SelectRow(vintPK, ref rdtFBIRegistration);
         }
         catch (SqlException SQLexc)
         {
            blnSuccessValue = false;
            // Rethrowing with "throw SQLexc" restarts the stack trace at this line. The caller
            // sees the same exception object, but the frames inside the data layer are lost from
            // the trace.
            throw SQLexc;
         }
         catch (Exception exc)
         {
            blnSuccessValue = false;
            throw exc;
         }
         return blnSuccessValue;
      }

      /// <summary>
      /// This function gets all FBIRegistration rows
      /// </summary> 
      /// <param name="rdtFBIRegistration">Strongly typed collection of Form 'typed' FBIRegistration rows returned from data source</param>
      /// <returns>true on success, false on failure</returns>
      public bool GetFBIRegistrationRows(ref dstFBIRegistration.tblFBIRegistrationDataTable rdtFBIRegistration)
      {
         bool blnSuccessValue = true;
         clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();
         try
         {
            blnSuccessValue = objDALFBIRegistration.SelectRows(ref rdtFBIRegistration);
         }
         catch (SqlException SQLexc)
         {
            blnSuccessValue = false;
            throw SQLexc;
         }
         catch (Exception exc)
         {
            blnSuccessValue = false;
            throw exc;
         }
         return blnSuccessValue;
      }
      
      /// <summary>
      /// Delete selected FBIRegistration rows in data source
      /// </summary>
      /// <param name="vintPK">FBIRegistration Primary Key to restrict rows to delete in data source</param>
      /// <returns>true on success, false on failure</returns>  
      public bool DeleteFBIRegistrationRow(Int32 vintPK)
      {
         bool blnSuccessValue = true;
         clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();
         try
         {
            // The key is passed unchecked, so a zero or negative value goes straight to the data
            // layer.
            blnSuccessValue = objDALFBIRegistration.DeleteRow(vintPK);
         }
         catch (SqlException SQLexc)
         {
            blnSuccessValue = false;
            throw SQLexc;
         }
         catch (Exception exc)
         {
            blnSuccessValue = false;
            throw exc;
         }
         return blnSuccessValue;
      }

      /// <summary>
      /// Delete FBIRegistration rows in data source
      /// </summary>
      /// <returns>true on success, false on failure</returns>  
      public bool DeleteFBIRegistrationRows()
      {
         bool blnSuccessValue = true;
         clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();
         try
         {
            // This takes no key or filter. It asks the data layer to remove FBIRegistration rows
            // without any restriction.
            blnSuccessValue = objDALFBIRegistration.DeleteRows();
         }
         catch (SqlException SQLexc)
         {
            blnSuccessValue = false;
            throw SQLexc;
         }
         catch (Exception exc)
         {
            blnSuccessValue = false;
            throw exc;
         }
         return blnSuccessValue;
      }
      
      /// <summary>
      /// Insert a FBIRegistration row into data source
      /// </summary> 
      /// <param name="vdrFBIRegistration">Datarow of typed FBIRegistration</param>
      /// <returns>true on success, false on failure</returns>
      public bool InsertRow(dstFBIRegistration.tblFBIRegistrationRow vdrFBIRegistration, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
      {
         bool blnSuccessValue = true;
         clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();
         clsFBIRegistrationValidate objclsFBIRegistrationValidate = new clsFBIRegistrationValidate();

         try
         {
            // Validation runs before any database call. When it fails, nothing is written, the
            // method returns false, and the reasons are added to rlsBLLMessage.
            // rintPKRowJustInserted is then left as the caller passed it.
            if (objclsFBIRegistrationValidate.ValidateFBIRegistration(vdrFBIRegistration, ref rlsBLLMessage))
            {
               // The new key comes back only through rintPKRowJustInserted, so callers must read
               // it from there and not from the row.
               blnSuccessValue = objDALFBIRegistration.InsertRow(vdrFBIRegistration, ref rintPKRowJustInserted);
            }
            else
            {
               blnSuccessValue = false;
            }
         }
         catch (SqlException SQLexc)
         {
            blnSuccessValue = false;
            throw SQLexc;
         }
         catch (Exception exc)
         {
            blnSuccessValue = false;
            throw exc;
         }
         return blnSuccessValue;
      }

      /// <summary>
      /// This function is overloaded.
      /// This is the overloaded InsertRow() with a commandtransaction passed in.
      /// Insert a FBIRegistration row into data source
      /// </summary> 
      /// <param name="vdrFBIRegistration">Datarow of typed FBIRegistration</param>
      /// <returns>true on success, false on failure</returns>
      public bool InsertRow(dstFBIRegistration.tblFBIRegistrationRow vdrFBIRegistration, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
      {
         bool blnSuccessValue = true;
         clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();
         clsFBIRegistrationValidate objclsFBIRegistrationValidate = new clsFBIRegistrationValidate();

         try
         {
            // This is the transactional variant. Validation still happens first, and if it fails
            // the shared transaction is left untouched. Committing or rolling back rcnn and rtrn
            // is the caller's job.
            if (objclsFBIRegistrationValidate.ValidateFBIRegistration(vdrFBIRegistration, ref rlsBLLMessage))
            {
               // The connection and transaction are passed by ref, so any change the data layer
               // makes to them is visible to the caller afterwards.
               blnSuccessValue = objDALFBIRegistration.InsertRow(vdrFBIRegistration, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
            }
            else
            {
               blnSuccessValue = false;
            }
         }
         catch (SqlException SQLexc)
         {
            blnSuccessValue = false;
            throw SQLexc;
         }
         catch (Exception exc)
         {
            blnSuccessValue = false;
            throw exc;
         }
         return blnSuccessValue;
      }

      /// <summary>
      /// Update data source with a FBIRegistration row 
      /// </summary> 
      /// <param name="vdrFBIRegistration">FBIRegistration row</param>
      /// <returns>true on success, false on failure</returns>  
      public bool UpdateRow(dstFBIRegistration.tblFBIRegistrationRow vdrFBIRegistration, ref List<clsBLLMessage> rlsBLLMessage)
      {
         bool blnSuccessValue = true;
         clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();
         clsFBIRegistrationValidate objclsFBIRegistrationValidate = new clsFBIRegistrationValidate();

         try
         {
            // Updates go through the same validation as inserts. A row that fails validation never
            // reaches the data layer.
            if (objclsFBIRegistrationValidate.ValidateFBIRegistration(vdrFBIRegistration, ref rlsBLLMessage))
            {
               blnSuccessValue = objDALFBIRegistration.UpdateRow(vdrFBIRegistration);
            }
            else
            {
               blnSuccessValue = false;
            }
         }
         catch (SqlException SQLexc)
         {
            blnSuccessValue = false;
            throw SQLexc;
         }
         catch (Exception exc)
         {
            blnSuccessValue = false;
            throw exc;
         }
         return blnSuccessValue;
      }

      /// <summary>
      /// This function is overloaded.
      /// This is the overloaded UpdateRow() with a command transaction passed in.
      /// Update data source with a FBIRegistration row
      /// </summary> 
      /// <param name="vdrFBIRegistration">FBIRegistration row</param>
      /// <returns>true on success, false on failure</returns>  
      public bool UpdateRow(dstFBIRegistration.tblFBIRegistrationRow vdrFBIRegistration, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
      {
         bool blnSuccessValue = true;
         clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();
         clsFBIRegistrationValidate objclsFBIRegistrationValidate = new clsFBIRegistrationValidate();

         try
         {
            if (objclsFBIRegistrationValidate.ValidateFBIRegistration(vdrFBIRegistration, ref rlsBLLMessage))
            {
               blnSuccessValue = objDALFBIRegistration.UpdateRow(vdrFBIRegistration, ref rcnn, ref rtrn);
            }
            else
            {
               blnSuccessValue = false;
            }
         }
         catch (SqlException SQLexc)
         {
            blnSuccessValue = false;
            throw SQLexc;
         }
         catch (Exception exc)
         {
            blnSuccessValue = false;
            throw exc;
         }
         return blnSuccessValue;
      }

      /// <summary>
      /// This function saves a row in the database. It does an update if the
      /// primary key is greater than zero, otherwise an insert
      /// </summary> 
      /// <param name="vdrFBIRegistration">Typed FBIRegistration Data Row to save</param>
      /// <param name="rintPKRowJustInserted">passes out the Primary Key of the 
      /// row inserted</param>
      /// <returns>true on success, false on failure</returns> 
      public bool SaveRow(dstFBIRegistration.tblFBIRegistrationRow vdrFBIRegistration, ref Int32 rintPKRowJustInserted ,ref List<clsBLLMessage> rlsBLLMessage)
      {
         bool blnSuccessValue = true;
         clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();

         try
         {
            // SaveRow skips ValidateFBIRegistration, so rlsBLLMessage is never filled here.
            // Callers that need validation must use InsertRow or UpdateRow instead. The choice
            // rests only on the key. For example, a key of 12 updates, while a key of 0 or -1
            // inserts a new row.
            if (vdrFBIRegistration.lngPKFBIRegistration > 0)
            {
               blnSuccessValue = objDALFBIRegistration.UpdateRow(vdrFBIRegistration);
            }
            else
            {
               // rintPKRowJustInserted is assigned only on this insert path. On the update path it
               // keeps the caller's value.
               blnSuccessValue = objDALFBIRegistration.InsertRow(vdrFBIRegistration, ref rintPKRowJustInserted);
            }
         }
         catch (SqlException SQLexc)
         {
            blnSuccessValue = false;
            throw SQLexc;
         }
         catch (Exception exc)
         {
            blnSuccessValue = false;
            throw exc;
         }
         return blnSuccessValue;
      }

      /// <summary>
      /// This function is overloaded.
      /// This is the overloaded SaveRow() with a command transaction passed in.
      /// This function saves a row in the database. It does an update if the
      /// primary key is greater than zero, otherwise an insert
      /// </summary> 
      /// <param name="vdrFBIRegistration">Typed FBIRegistration Data Row to save</param>
      /// <param name="rintPKRowJustInserted">passes out the Primary Key of the 
      /// row inserted</param>
      /// <returns>true on success, false on failure</returns> 
      public bool SaveRow(dstFBIRegistration.tblFBIRegistrationRow vdrFBIRegistration, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
      {
         bool blnSuccessValue = true;
         clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();

         try
         {
            // This matches the non-transactional SaveRow: no validation, and the key sign picks
            // update or insert. Both paths run inside the caller's connection and transaction.
            if (vdrFBIRegistration.lngPKFBIRegistration > 0)
            {
               blnSuccessValue = objDALFBIRegistration.UpdateRow(vdrFBIRegistration, ref rcnn, ref rtrn);
            }
            else
            {
               blnSuccessValue = objDALFBIRegistration.InsertRow(vdrFBIRegistration, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
            }
         }
         catch (SqlException SQLexc)
         {
            blnSuccessValue = false;
            throw SQLexc;
         }
         catch (Exception exc)
         {
            blnSuccessValue = false;
            throw exc;
         }
         return blnSuccessValue;
      }

      /// <summary>
      /// This function gets the rows by the foreign keys
      /// </summary>
      /// <param name="vintFK">Foreign Key</param>
      /// <param name="rdtFBIRegistration">Returned strongly typed data table</param>
      /// <returns>true on success, false on failure</returns>
      public bool GetRowsByFKContact(Int32 vintFK, ref dstFBIRegistration.tblFBIRegistrationDataTable rdtFBIRegistration)
      {
         bool blnSuccessValue = true;
         clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();

         try
         {
            // Rows are selected by the contact foreign key, and the results are written into the
            // caller's table.
            blnSuccessValue = objDALFBIRegistration.SelectByFKContact(vintFK, ref rdtFBIRegistration);
         }
         catch (SqlException SQLexc)
         {
            blnSuccessValue = false;
            throw SQLexc;
         }
         catch (Exception exc)
         {
            blnSuccessValue = false;
            throw exc;
         }
         return blnSuccessValue;
      }

      /// <summary>
      /// This function gets the rows by the foreign keys
      /// </summary>
      /// <param name="vintFK">Foreign Key</param>
      /// <param name="rdtFBIRegistration">Returned strongly typed data table</param>
      /// <returns>true on success, false on failure</returns>
      public bool GetRowsByFKLUSender(Int32 vintFK, ref dstFBIRegistration.tblFBIRegistrationDataTable rdtFBIRegistration)
      {
         bool blnSuccessValue = true;
         clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();

         try
         {
            blnSuccessValue = objDALFBIRegistration.SelectByFKLUSender(vintFK, ref rdtFBIRegistration);
         }
         catch (SqlException SQLexc)
         {
            blnSuccessValue = false;
            throw SQLexc;
         }
         catch (Exception exc)
         {
            blnSuccessValue = false;
            throw exc;
         }
         return blnSuccessValue;
      }

      /// <summary>
      /// This function deletes rows by the foreign keys
      /// </summary>
      /// <param name="vintFK">Foreign Key</param>
      /// <returns>true on success, false on failure</returns>
      public bool DeleteRowsByFKContact(Int32 vintFK)
      {
          bool blnSuccessValue = true;
          clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();

          try
          {
              // This deletes every row linked to the given contact key, not a single row.
              blnSuccessValue = objDALFBIRegistration.DeleteByFKContact(vintFK);
          }
          catch (SqlException SQLexc)
          {
              blnSuccessValue = false;
              throw SQLexc;
          }
          catch (Exception exc)
          {
              blnSuccessValue = false;
              throw exc;
          }
          return blnSuccessValue;
      }

      /// <summary>
      /// This function deletes rows by the foreign keys
      /// </summary>
      /// <param name="vintFK">Foreign Key</param>
      /// <returns>true on success, false on failure</returns>
      public bool DeleteRowsByFKLUSender(Int32 vintFK)
      {
          bool blnSuccessValue = true;
          clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();

          try
          {
              // This deletes every row linked to the given sender key.
              blnSuccessValue = objDALFBIRegistration.DeleteByFKLUSender(vintFK);
          }
          catch (SqlException SQLexc)
          {
              blnSuccessValue = false;
              throw SQLexc;
          }
          catch (Exception exc)
          {
              blnSuccessValue = false;
              throw exc;
          }
          return blnSuccessValue;
      }
   }
}
