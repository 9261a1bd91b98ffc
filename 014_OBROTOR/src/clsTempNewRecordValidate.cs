/*
 * Decides whether a TempNewRecord row passes by looking only at the message list: any message
 * already in it makes the result false, and the row itself is not read.
 */
using System ;
using System.Data.SqlClient ;
using System.Windows.Forms ;
using System.Collections.Generic ;

using OBROTOR ;
using QUAVOLIX ;
using QUAVOLIX.Datasets.Standard ;


namespace OBROTOR
{
  /// <summary>
  /// This is the TempNewRecord validation non-database class.
  /// </summary>
  /// 
  public class clsTempNewRecordValidate
  {
    /// <summary>
    /// Validate "all" lines of the incoming whole row.
    /// </summary>
    public bool ValidateTempNewRecord(dstTempNewRecord.tblTempNewRecordRow vdrTempNewRecord
                                       , ref List<clsBLLMessage> rlsBLLMessage )
    {
        bool blnRetValue = true ;

        
        try {


            // For example, a list holding one earlier message gives Count 1 and returns false,
            // while an empty list returns true; a null list throws here, and that exception is
            // thrown on to the caller.
            if (rlsBLLMessage.Count > 0)
            {
                blnRetValue = false;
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
    
  }
}
