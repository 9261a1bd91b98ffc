/*
 * Gives callers one method for each Contact read, delete and write, each delegating to a new
 * clsDALContact and returning that object's bool. The class holds no fields, so calls do not
 * affect one another. InsertRow and UpdateRow run clsContactValidate on the row first and call the
 * data layer only when it returns true. SaveRow routes on lngPKContact to update or insert. The
 * overloads with rcnn and rtrn let the caller enlist the write in an open transaction that this
 * class never commits or rolls back, and all exceptions are caught and thrown on to the caller.
 */
using System ;
using System.Collections.Generic ;
using System.Data.SqlClient ;
using System.Windows.Forms ;

using OBROTOR ;
using QUAVOLIX ;
using QUAVOLIX.Datasets.Standard ;

namespace OBROTOR
{
  /// <summary>
  /// This is the Contact base class including adds, deletes, selects and updates.
  /// All validation code is outsourced to a seperate class.
  /// </summary>
  /// 
  public class clsContact
  {
    /// <summary>
    /// Select one Contact row.
    /// </summary>
    public bool GetContactRow( int vintPK, ref dstContact.tblContactDataTable rdtContact )
    {
        // A false return here can only come from SelectRow, since every catch block below throws
        // instead of returning.
        bool blnRetValue = true ;

        var dalContact = new clsDALContact();

        try {

            // rdtContact is passed by reference, so results land in the caller's variable rather
            // than in a value returned from this method.
            blnRetValue = dalContact.SelectRow( vintPK, ref rdtContact );
            
        } catch ( SqlException SQLex ) {

            blnRetValue = false ;
            // A SqlException is thrown on instead of being reported through the bool, so callers
            // must catch it to handle database failures.
            throw SQLex ;
        
        } catch ( Exception Ex ) {

            blnRetValue = false ;
            // Other exception types are thrown on in the same way, so the caller sees the original
            // exception type.
            throw Ex ;
        
        }
        
        return blnRetValue;

    }


    /// <summary>
    /// Select one or more Contact rows.
    /// </summary>
    public bool GetContactRows( ref dstContact.tblContactDataTable rdtContact )
    {
        bool blnRetValue = true ;

        var dalContact = new clsDALContact();

        try {

            // No argument limits SelectRows, so the set of rows returned depends entirely on the
            // data layer.
            blnRetValue = dalContact.SelectRows( ref rdtContact );
            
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
    /// Delete one Contact row.
    /// </summary>
    public bool DeleteContactRow( int vintPK )
    {
        bool blnRetValue = true;

        var dalContact = new clsDALContact();

        try {

            // The key goes to DeleteRow unchanged, and its bool is passed back whether or not a
            // row matched.
            blnRetValue = dalContact.DeleteRow( vintPK );
            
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
    /// Delete all Contact rows.
    /// </summary>
    public bool DeleteContactRows()
    {
        bool blnRetValue = true;

        var dalContact = new clsDALContact();

        try {

            // DeleteRows is called without any key, unlike the key-based and FKLUTitle-based
            // delete methods in this class.
            blnRetValue = dalContact.DeleteRows();
            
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
    /// Insert one row into the Contact table.
    /// </summary>
    public bool InsertRow( dstContact.tblContactRow vdrContact, ref int rintPKRowJustInserted
                         , ref List<clsBLLMessage> rlsBLLMessage )
    {
        bool blnRetValue = true;

        var dalContact            = new clsDALContact();
        // The validator is created for each call, and its result alone gates the write below.
        var validateContact = new clsContactValidate();

        try {

            // Validate data
            if ( validateContact.ValidateContact( vdrContact, ref rlsBLLMessage ) )
            {

                // The insert runs only after validation returned true, and the new key comes back
                // through rintPKRowJustInserted.
                blnRetValue = dalContact.InsertRow( vdrContact, ref rintPKRowJustInserted );

            } else {
                // When validation fails, no insert runs, rintPKRowJustInserted is left as the
                // caller set it, and any messages stay in rlsBLLMessage.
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
    /// Insert one row into the Contact table.
    /// Overload.
    /// </summary>
    public bool InsertRow( dstContact.tblContactRow vdrContact, ref int rintPKRowJustInserted
                         , ref List<clsBLLMessage> rlsBLLMessage
                         , ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
        bool blnRetValue = true;

        var dalContact            = new clsDALContact();
        var validateContact = new clsContactValidate();

        try {

            // Validate data
            if ( validateContact.ValidateContact( vdrContact, ref rlsBLLMessage ) )
            {

                // This is the validated insert on the caller's connection and transaction; the
                // transaction is neither committed nor rolled back here, so the caller decides its
                // outcome.
                blnRetValue = dalContact.InsertRow( vdrContact, ref rintPKRowJustInserted, ref rcnn, ref rtrn);

            } else {
                // Returning false before rcnn or rtrn is used leaves the transaction as it was, so
                // the caller can roll back the other steps if needed.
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
    /// Update one row in the Contact table.
    /// </summary>
    public bool UpdateRow( dstContact.tblContactRow vdrContact, ref List<clsBLLMessage> rlsBLLMessage )
    {
        bool blnRetValue = true;

        var dalContact            = new clsDALContact();
        var validateContact = new clsContactValidate();

        try {

            // Validate data
            if ( validateContact.ValidateContact( vdrContact, ref rlsBLLMessage ) )
            {

                // The data layer receives only the row, so every value it writes, including the
                // key, comes from vdrContact.
                blnRetValue = dalContact.UpdateRow( vdrContact );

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
    /// Update one row in the Contact table.
    /// Overload.
    /// </summary>
    public bool UpdateRow( dstContact.tblContactRow vdrContact, ref List<clsBLLMessage> rlsBLLMessage
                         , ref SqlConnection rcnn, ref SqlTransaction rtrn )
    {
        bool blnRetValue = true;

        var dalContact            = new clsDALContact();
        var validateContact = new clsContactValidate();

        try {

            // Validate data
            if ( validateContact.ValidateContact( vdrContact, ref rlsBLLMessage ) )
            {

                // This is the transactional update; as with the insert overload, ending the
                // transaction is left to the caller.
                blnRetValue = dalContact.UpdateRow( vdrContact, ref rcnn, ref rtrn );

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
    /// Save one Contact row.  It updates if the primary key is above zero,
    /// otherwise it inserts.
    /// </summary>
    public bool SaveRow( dstContact.tblContactRow vdrContact, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage )
    {

        bool blnRetValue = true;
        var dalContact = new clsDALContact();

        try {

            // For example, lngPKContact 42 leads to UpdateRow, while 0 or a negative value leads
            // to InsertRow.
            if (vdrContact.lngPKContact > 0)
            {
                blnRetValue = dalContact.UpdateRow(vdrContact);
            } 
            else 
            {
                // rintPKRowJustInserted is filled only on this insert path; after an update it
                // still holds the caller's value.
                blnRetValue = dalContact.InsertRow(vdrContact, ref rintPKRowJustInserted);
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
    /// Save one Contact row.  It updates if the primary key is above zero,
    /// otherwise it inserts.
    /// </summary>
    public bool SaveRow( dstContact.tblContactRow vdrContact, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage
                       , ref SqlConnection rcnn, ref SqlTransaction rtrn )
    {

        bool blnRetValue = true;
        var dalContact = new clsDALContact();

        try {

            // This is the same branch on lngPKContact as the other SaveRow, with the caller's
            // connection and transaction passed to both paths.
            if (vdrContact.lngPKContact > 0)
            {
                blnRetValue = dalContact.UpdateRow(vdrContact, ref rcnn, ref rtrn);
            } 
            else 
            {
                blnRetValue = dalContact.InsertRow(vdrContact, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
    /// Select one or more Contact rows that are used in a search.
    /// </summary>
    public bool GetRowsByFKLUTitle( int vintFK, ref dstContact.tblContactDataTable rdtContact )
    {
        bool blnRetValue = true ;

        var dalContact = new clsDALContact();

        try {

            // vintFK is handed to SelectByFKLUTitle unchanged, and no value, zero included, is
            // treated specially here.
            blnRetValue = dalContact.SelectByFKLUTitle( vintFK, ref rdtContact );

            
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
    /// Delete one or more Contact rows that are used in a search.
    /// </summary>
    public bool DeleteRowsByFKLUTitle( int vintFK )
    {
        bool blnRetValue = true ;

        var dalContact = new clsDALContact();

        try {

            // The bool from DeleteByFKLUTitle is returned directly, and vintFK is not checked
            // before the call.
            blnRetValue = dalContact.DeleteByFKLUTitle( vintFK );
            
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
    /// Select one or more Contact rows of type bureau.
    /// </summary>
    public bool GetContactBureauRows( ref dstContact.tblContactDataTable rdtContact )
    {
        bool blnRetValue = true ;

        var dalContact = new clsDALContact();

        try {

            // SelectContactBureaus takes no argument besides the table, so which rows count is
            // settled in the data layer.
            blnRetValue = dalContact.SelectContactBureaus( ref rdtContact );
            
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
