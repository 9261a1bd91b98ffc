/*
 * Offers ExecutionLog reads, deletes and writes as methods that each create a clsDALExecutionLog,
 * call it once and return its bool. No fields exist, so every call stands alone. InsertRow and
 * UpdateRow first run clsExecutionLogValidate and go on to the data layer only when it returns
 * true. SaveRow decides between update and insert by whether lngPKExecutionLog is above zero. The
 * overloads with rcnn and rtrn run inside a transaction the caller owns and must finish itself,
 * and every caught exception is thrown again, so errors never become a false return.
 */
using System ;
using System.Collections.Generic ;
using System.Data.SqlClient ;

using OBROTOR ;
using QUAVOLIX ;
using QUAVOLIX.Datasets.Standard ;

namespace OBROTOR
{
  /// <summary>
  /// This is the ExecutionLog base class including adds, deletes, selects and updates.
  /// Validation code is outsourced to a seperate class.
  /// </summary>
  /// 
  public class clsExecutionLog
  {
    /// <summary>
    /// Select one ExecutionLog row.
    /// </summary>
    public bool GetExecutionLogRow( int vintPK, ref dstExecutionLog.tblExecutionLogDataTable rdtExecutionLog )
    {
        // The value returned is whatever SelectRow reports; each catch block below throws, so an
        // exception never turns into false.
        bool blnRetValue = true ;

        var dalExecutionLog = new clsDALExecutionLog();

        try {

            // The table is passed by reference, so the caller reads the selected rows from its own
            // rdtExecutionLog afterwards.
            blnRetValue = dalExecutionLog.SelectRow( vintPK, ref rdtExecutionLog );
            
        } catch ( SqlException SQLex ) {

            blnRetValue = false ;
            // Database failures surface to the caller as the SqlException itself, and handling
            // them is the caller's job.
            throw SQLex ;
        
        } catch ( Exception Ex ) {

            blnRetValue = false ;
            // Non-database exceptions are thrown on in the same way and keep their type.
            throw Ex ;
        
        }
        
        return blnRetValue;

    }


    /// <summary>
    /// Select one or more ExecutionLog rows.
    /// </summary>
    public bool GetExecutionLogRows( ref dstExecutionLog.tblExecutionLogDataTable rdtExecutionLog )
    {
        bool blnRetValue = true ;

        var dalExecutionLog = new clsDALExecutionLog();

        try {

            // SelectRows gets no key or filter, so the rows returned are fixed by the data layer
            // alone.
            blnRetValue = dalExecutionLog.SelectRows( ref rdtExecutionLog );
            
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
    /// Delete one ExecutionLog row.
    /// </summary>
    public bool DeleteExecutionLogRow( int vintPK )
    {
        bool blnRetValue = true;

        var dalExecutionLog = new clsDALExecutionLog();

        try {

            // vintPK is passed to DeleteRow as given, and DeleteRow's bool is returned even when
            // no row had that key.
            blnRetValue = dalExecutionLog.DeleteRow( vintPK );
            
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
    /// Delete all ExecutionLog rows.
    /// </summary>
    public bool DeleteExecutionLogRows()
    {
        bool blnRetValue = true;

        var dalExecutionLog = new clsDALExecutionLog();

        try {

            // DeleteRows is invoked with no argument at all, in contrast to the key-based and
            // FKUser-based deletes in this class.
            blnRetValue = dalExecutionLog.DeleteRows();
            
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
    /// Insert one row into the ExecutionLog table.
    /// </summary>
    public bool InsertRow( dstExecutionLog.tblExecutionLogRow vdrExecutionLog, ref int rintPKRowJustInserted
                         , ref List<clsBLLMessage> rlsBLLMessage )
    {
        bool blnRetValue = true;

        var dalExecutionLog            = new clsDALExecutionLog();
        // The validator is created for each call, and whether the insert happens rests only on its
        // result.
        var validateExecutionLog = new clsExecutionLogValidate();

        try {

            // Validate data
            if ( validateExecutionLog.ValidateExecutionLog( vdrExecutionLog, ref rlsBLLMessage ) )
            {

                // This is reached only on a passed validation, and the data layer stores the new
                // key in rintPKRowJustInserted.
                blnRetValue = dalExecutionLog.InsertRow( vdrExecutionLog, ref rintPKRowJustInserted );

            } else {
                // A failed check skips the insert, leaves rintPKRowJustInserted as passed in, and
                // leaves rlsBLLMessage as the validator left it.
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
    /// Insert one row into the ExecutionLog table.
    /// Overload.
    /// </summary>
    public bool InsertRow( dstExecutionLog.tblExecutionLogRow vdrExecutionLog, ref int rintPKRowJustInserted
                         , ref List<clsBLLMessage> rlsBLLMessage
                         , ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
        bool blnRetValue = true;

        var dalExecutionLog            = new clsDALExecutionLog();
        var validateExecutionLog = new clsExecutionLogValidate();

        try {

            // Validate data
            if ( validateExecutionLog.ValidateExecutionLog( vdrExecutionLog, ref rlsBLLMessage ) )
            {

                // This validated insert runs on the caller's rcnn and rtrn; no commit or rollback
                // happens here, so a true result stays provisional until the caller ends the
                // transaction.
                blnRetValue = dalExecutionLog.InsertRow( vdrExecutionLog, ref rintPKRowJustInserted, ref rcnn, ref rtrn);

            } else {
                // The early false comes before rcnn or rtrn is touched, so the caller can still
                // decide how to end the transaction.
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
    /// Update one row in the ExecutionLog table.
    /// </summary>
    public bool UpdateRow( dstExecutionLog.tblExecutionLogRow vdrExecutionLog, ref List<clsBLLMessage> rlsBLLMessage )
    {
        bool blnRetValue = true;

        var dalExecutionLog            = new clsDALExecutionLog();
        var validateExecutionLog = new clsExecutionLogValidate();

        try {

            // Validate data
            if ( validateExecutionLog.ValidateExecutionLog( vdrExecutionLog, ref rlsBLLMessage ) )
            {

                // Only vdrExecutionLog reaches the data layer, so every value written, key
                // included, comes from that row.
                blnRetValue = dalExecutionLog.UpdateRow( vdrExecutionLog );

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
    /// Update one row in the ExecutionLog table.
    /// Overload.
    /// </summary>
    public bool UpdateRow( dstExecutionLog.tblExecutionLogRow vdrExecutionLog, ref List<clsBLLMessage> rlsBLLMessage
                         , ref SqlConnection rcnn, ref SqlTransaction rtrn )
    {
        bool blnRetValue = true;

        var dalExecutionLog            = new clsDALExecutionLog();
        var validateExecutionLog = new clsExecutionLogValidate();

        try {

            // Validate data
            if ( validateExecutionLog.ValidateExecutionLog( vdrExecutionLog, ref rlsBLLMessage ) )
            {

                // This is the transactional update; as with the insert overload, the caller owns
                // the commit or rollback of rtrn.
                blnRetValue = dalExecutionLog.UpdateRow( vdrExecutionLog, ref rcnn, ref rtrn );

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
    /// Save one ExecutionLog row.  It updates if the primary key is above zero,
    /// otherwise it inserts.
    /// </summary>
    public bool SaveRow( dstExecutionLog.tblExecutionLogRow vdrExecutionLog, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage )
    {

        bool blnRetValue = true;
        var dalExecutionLog = new clsDALExecutionLog();

        try {

            // For example, lngPKExecutionLog 5 takes the UpdateRow branch, while 0 or any negative
            // value takes InsertRow.
            if (vdrExecutionLog.lngPKExecutionLog > 0)
            {
                blnRetValue = dalExecutionLog.UpdateRow(vdrExecutionLog);
            } 
            else 
            {
                // Only here is rintPKRowJustInserted filled; after an update it still holds the
                // value the caller passed in.
                blnRetValue = dalExecutionLog.InsertRow(vdrExecutionLog, ref rintPKRowJustInserted);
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
    /// Save one ExecutionLog row.  It updates if the primary key is above zero,
    /// otherwise it inserts.
    /// </summary>
    public bool SaveRow( dstExecutionLog.tblExecutionLogRow vdrExecutionLog, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage
                       , ref SqlConnection rcnn, ref SqlTransaction rtrn )
    {

        bool blnRetValue = true;
        var dalExecutionLog = new clsDALExecutionLog();

        try {

            // This applies the same key test as the SaveRow above, with both branches joining the
            // caller's transaction through rcnn and rtrn.
            if (vdrExecutionLog.lngPKExecutionLog > 0)
            {
                blnRetValue = dalExecutionLog.UpdateRow(vdrExecutionLog, ref rcnn, ref rtrn);
            } 
            else 
            {
                blnRetValue = dalExecutionLog.InsertRow(vdrExecutionLog, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
    /// Select one or more ExecutionLog rows that are used in a search.
    /// </summary>
    public bool GetRowsByFKUser( int vintFK, ref dstExecutionLog.tblExecutionLogDataTable rdtExecutionLog )
    {
        bool blnRetValue = true ;

        var dalExecutionLog = new clsDALExecutionLog();

        try {

            // SelectByFKUser receives vintFK unchanged, and zero or negative values get no special
            // treatment.
            blnRetValue = dalExecutionLog.SelectByFKUser( vintFK, ref rdtExecutionLog );

            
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
    /// Delete one or more ExecutionLog rows that are used in a search.
    /// </summary>
    public bool DeleteRowsByFKUser( int vintFK )
    {
        bool blnRetValue = true ;

        var dalExecutionLog = new clsDALExecutionLog();

        try {

            // DeleteByFKUser's bool is passed straight back, and vintFK is not checked first.
            blnRetValue = dalExecutionLog.DeleteByFKUser( vintFK );
            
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
