/*
 * Wraps the BankAccount data-access class so callers get one method for each read, delete and
 * write, and each method returns the bool produced by the data layer or the validator. Every
 * method builds a fresh clsDALBankAccount, so the class keeps no state between calls. Insert and
 * update check the row through clsBankAccountValidate first and reach the data layer only when
 * that check returns true. SaveRow chooses between update and insert from the primary key alone.
 * The overloads that take a connection and transaction pass them through unchanged, so several
 * writes can share one transaction that the caller opens, commits or rolls back; each catch block
 * throws again, so exceptions always reach the caller.
 */
using System ;
using System.Collections.Generic ;
using System.Data.SqlClient ;

using BRASAVEL ;
using DORVAVO ;
using DORVAVO.Datasets.Standard ;

namespace BRASAVEL
{
  /// <summary>
  /// This is the BankAccount base class including adds, deletes, selects and updates.
  /// Validation code is outsourced to a seperate class.
  /// </summary>
  /// 
  public class clsBankAccount
  {
    /// <summary>
    /// Select one BankAccount row.
    /// </summary>
    public bool GetBankAccountRow( int vintPK, ref dstBankAccount.tblBankAccountDataTable rdtBankAccount )
    {
        // The method returns false only when SelectRow itself returns false, because every error
        // path below ends in a throw rather than a return.
        bool blnRetValue = true ;

        var dalBankAccount = new clsDALBankAccount();

        try {

            // rdtBankAccount is passed by reference, so the caller reads the selected rows from
            // its own variable once the call returns.
            blnRetValue = dalBankAccount.SelectRow( vintPK, ref rdtBankAccount );
            
        } catch ( SqlException SQLex ) {

            blnRetValue = false ;
            // Database failures reach the caller as a SqlException and are not turned into a false
            // return, so callers need their own handler for them.
            throw SQLex ;
        
        } catch ( Exception Ex ) {

            blnRetValue = false ;
            // Any other exception, including one raised inside the data layer, also goes back to
            // the caller with its type unchanged.
            throw Ex ;
        
        }
        
        return blnRetValue;

    }


    /// <summary>
    /// Select one or more BankAccount rows.
    /// </summary>
    public bool GetBankAccountRows( ref dstBankAccount.tblBankAccountDataTable rdtBankAccount )
    {
        bool blnRetValue = true ;

        var dalBankAccount = new clsDALBankAccount();

        try {

            // SelectRows receives no key or filter, so which rows come back is decided entirely by
            // the data layer.
            blnRetValue = dalBankAccount.SelectRows( ref rdtBankAccount );
            
        } catch ( SqlException SQLex ) {

            blnRetValue = false ;
            throw SQLex ;
        
        } catch ( Exception Ex ) {

            blnRetValue = false ;
            throw Ex ;
        
        }
        
        return blnRetValue;

    }

    /// <summary>
    /// Delete one BankAccount row.
    /// </summary>
    public bool DeleteBankAccountRow( int vintPK )
    {
        bool blnRetValue = true;

        var dalBankAccount = new clsDALBankAccount();

        try {

            // vintPK names the single row to remove, and the bool from DeleteRow is returned as
            // is, including for a key that matches nothing.
            blnRetValue = dalBankAccount.DeleteRow( vintPK );
            
        } catch ( SqlException SQLex ) {

            blnRetValue = false ;
            throw SQLex ;
        
        } catch ( Exception Ex ) {

            blnRetValue = false ;
            throw Ex ;
        
        }
        
        return blnRetValue;

    }
    

    /// <summary>
    /// Delete all BankAccount rows.
    /// </summary>
    public bool DeleteBankAccountRows()
    {
        bool blnRetValue = true;

        var dalBankAccount = new clsDALBankAccount();

        try {

            // Unlike DeleteBankAccountRow and DeleteRowsByFKLUBank, nothing narrows this call: no
            // key or filter is handed to DeleteRows.
            blnRetValue = dalBankAccount.DeleteRows();
            
        } catch ( SqlException SQLex ) {

            blnRetValue = false ;
            throw SQLex ;
        
        } catch ( Exception Ex ) {

            blnRetValue = false ;
            throw Ex ;
        
        }
        
        return blnRetValue;

    }


    /// <summary>
    /// Insert one row into the BankAccount table.
    /// </summary>
    public bool InsertRow( dstBankAccount.tblBankAccountRow vdrBankAccount, ref int rintPKRowJustInserted
                         , ref List<clsBLLMessage> rlsBLLMessage )
    {
        bool blnRetValue = true;

        var dalBankAccount            = new clsDALBankAccount();
        // The validator is created for each call like the data object, and its bool alone decides
        // whether the insert is attempted.
        var validateBankAccount = new clsBankAccountValidate();

        try {

            // Validate data
            if ( validateBankAccount.ValidateBankAccount( vdrBankAccount, ref rlsBLLMessage ) )
            {

                // This runs only after validation passed, and the data layer writes the new key
                // into rintPKRowJustInserted for the caller to read after a true return.
                blnRetValue = dalBankAccount.InsertRow( vdrBankAccount, ref rintPKRowJustInserted );

            } else {
                // After a failed check nothing is written, rintPKRowJustInserted keeps the value
                // the caller passed in, and rlsBLLMessage is left as the validator left it.
                blnRetValue = false ;
            }

        } catch ( SqlException SQLex ) {

            blnRetValue = false ;
            throw SQLex ;
        
        } catch ( Exception Ex ) {

            blnRetValue = false ;
            throw Ex ;
        
        }
        
        return blnRetValue;

    }


    /// <summary>
    /// Insert one row into the BankAccount table.
    /// Overload.
    /// </summary>
    public bool InsertRow( dstBankAccount.tblBankAccountRow vdrBankAccount, ref int rintPKRowJustInserted
                         , ref List<clsBLLMessage> rlsBLLMessage
                         , ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
        bool blnRetValue = true;

        var dalBankAccount            = new clsDALBankAccount();
        var validateBankAccount = new clsBankAccountValidate();

        try {

            // Validate data
            if ( validateBankAccount.ValidateBankAccount( vdrBankAccount, ref rlsBLLMessage ) )
            {

                // This is the same validated insert, run on the caller's connection and
                // transaction; nothing here commits or rolls back, so a true result can still be
                // undone with rtrn.
                blnRetValue = dalBankAccount.InsertRow( vdrBankAccount, ref rintPKRowJustInserted, ref rcnn, ref rtrn);

            } else {
                // A validation failure returns before any command uses rcnn or rtrn, so the caller
                // can decide whether to roll back the other steps in the transaction.
                blnRetValue = false ;
            }

        } catch ( SqlException SQLex ) {

            blnRetValue = false ;
            throw SQLex ;
        
        } catch ( Exception Ex ) {

            blnRetValue = false ;
            throw Ex ;
        
        }
        
        return blnRetValue;

    }


    /// <summary>
    /// Update one row in the BankAccount table.
    /// </summary>
    public bool UpdateRow( dstBankAccount.tblBankAccountRow vdrBankAccount, ref List<clsBLLMessage> rlsBLLMessage )
    {
        bool blnRetValue = true;

        var dalBankAccount            = new clsDALBankAccount();
        var validateBankAccount = new clsBankAccountValidate();

        try {

            // Validate data
            if ( validateBankAccount.ValidateBankAccount( vdrBankAccount, ref rlsBLLMessage ) )
            {

                // Only the row is passed, so the data layer takes every value, including the key,
                // from vdrBankAccount.
                blnRetValue = dalBankAccount.UpdateRow( vdrBankAccount );

            } else {
                blnRetValue = false ;
            }

        } catch ( SqlException SQLex ) {

            blnRetValue = false ;
            throw SQLex ;
        
        } catch ( Exception Ex ) {

            blnRetValue = false ;
            throw Ex ;
        
        }
        
        return blnRetValue;

    }


    /// <summary>
    /// Update one row in the BankAccount table.
    /// Overload.
    /// </summary>
    public bool UpdateRow( dstBankAccount.tblBankAccountRow vdrBankAccount, ref List<clsBLLMessage> rlsBLLMessage
                         , ref SqlConnection rcnn, ref SqlTransaction rtrn )
    {
        bool blnRetValue = true;

        var dalBankAccount            = new clsDALBankAccount();
        var validateBankAccount = new clsBankAccountValidate();

        try {

            // Validate data
            if ( validateBankAccount.ValidateBankAccount( vdrBankAccount, ref rlsBLLMessage ) )
            {

                // This is a transactional update; as with the insert overload, committing or
                // rolling back rtrn stays with the caller.
                blnRetValue = dalBankAccount.UpdateRow( vdrBankAccount, ref rcnn, ref rtrn );

            } else {
                blnRetValue = false ;
            }

        } catch ( SqlException SQLex ) {

            blnRetValue = false ;
            throw SQLex ;
        
        } catch ( Exception Ex ) {

            blnRetValue = false ;
            throw Ex ;
        
        }
        
        return blnRetValue;

    }

    /// <summary>
    /// Save one BankAccount row.  It updates if the primary key is above zero,
    /// otherwise it inserts.
    /// </summary>
    public bool SaveRow( dstBankAccount.tblBankAccountRow vdrBankAccount, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage )
    {

        bool blnRetValue = true;
        var dalBankAccount = new clsDALBankAccount();

        try {

            // For example, lngPKBankAccount 17 goes to UpdateRow, while 0 or any negative value
            // goes to InsertRow.
            if (vdrBankAccount.lngPKBankAccount > 0)
            {
                blnRetValue = dalBankAccount.UpdateRow(vdrBankAccount);
            } 
            else 
            {
                // Only this branch sets rintPKRowJustInserted; after an update it keeps the
                // caller's value, so take the key from the row in that case.
                blnRetValue = dalBankAccount.InsertRow(vdrBankAccount, ref rintPKRowJustInserted);
            }
            
        } catch ( SqlException SQLex ) {

            blnRetValue = false ;
            throw SQLex ;
        
        } catch ( Exception Ex ) {

            blnRetValue = false ;
            throw Ex ;
        
        }
        
        return blnRetValue;

    }
    

    /// <summary>
    /// Save one BankAccount row.  It updates if the primary key is above zero,
    /// otherwise it inserts.
    /// </summary>
    public bool SaveRow( dstBankAccount.tblBankAccountRow vdrBankAccount, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage
                       , ref SqlConnection rcnn, ref SqlTransaction rtrn )
    {

        bool blnRetValue = true;
        var dalBankAccount = new clsDALBankAccount();

        try {

            // This uses the same key test as the other SaveRow, and both branches share the
            // caller's connection and transaction.
            if (vdrBankAccount.lngPKBankAccount > 0)
            {
                blnRetValue = dalBankAccount.UpdateRow(vdrBankAccount, ref rcnn, ref rtrn);
            } 
            else 
            {
                blnRetValue = dalBankAccount.InsertRow(vdrBankAccount, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
            }
            
        } catch ( SqlException SQLex ) {

            blnRetValue = false ;
            throw SQLex ;
        
        } catch ( Exception Ex ) {

            blnRetValue = false ;
            throw Ex ;
        
        }
        
        return blnRetValue;

    }

    /// <summary>
    /// Select one or more BankAccount rows that are used in a search.
    /// </summary>
    public bool GetRowsByFKLUBank( int vintFK, ref dstBankAccount.tblBankAccountDataTable rdtBankAccount )
    {
        bool blnRetValue = true ;

        var dalBankAccount = new clsDALBankAccount();

        try {

            // vintFK reaches SelectByFKLUBank unchanged, and a zero or negative value gets no
            // special handling here.
            blnRetValue = dalBankAccount.SelectByFKLUBank( vintFK, ref rdtBankAccount );

            
        } catch ( SqlException SQLex ) {

            blnRetValue = false ;
            throw SQLex ;
        
        } catch ( Exception Ex ) {

            blnRetValue = false ;
            throw Ex ;
        
        }
        
        return blnRetValue;

    }
    
    

    /// <summary>
    /// Delete one or more BankAccount rows that are used in a search.
    /// </summary>
    public bool DeleteRowsByFKLUBank( int vintFK )
    {
        bool blnRetValue = true ;

        var dalBankAccount = new clsDALBankAccount();

        try {

            // The bool from DeleteByFKLUBank is returned as is, and this method adds no check on
            // vintFK before the delete.
            blnRetValue = dalBankAccount.DeleteByFKLUBank( vintFK );
            
        } catch ( SqlException SQLex ) {

            blnRetValue = false ;
            throw SQLex ;
        
        } catch ( Exception Ex ) {

            blnRetValue = false ;
            throw Ex ;
        
        }
        
        return blnRetValue;

    }

  }
}
