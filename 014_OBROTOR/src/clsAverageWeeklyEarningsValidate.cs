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
  /// This is the AverageWeeklyEarnings validation non-database class.
  /// </summary>
  /// 
  public class clsAverageWeeklyEarningsValidate
  {
    /// <summary>
    /// Validate "all" lines of the incoming whole row.
    /// </summary>
    public bool ValidateAverageWeeklyEarnings(dstAverageWeeklyEarnings.tblAverageWeeklyEarningsRow vdrAverageWeeklyEarnings
                                       , ref List<clsBLLMessage> rlsBLLMessage )
    {
        // The try block is empty, so every AverageWeeklyEarnings row passes and no messages are
        // added.
        bool blnRetValue = true ;

        
        try {
            
        } catch ( SqlException SQLex ) {

            // This line is never reached, because nothing inside the try block can throw.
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
