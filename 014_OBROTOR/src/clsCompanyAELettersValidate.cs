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
  /// This is the CompanyAELetters validation non-database class.
  /// </summary>
  /// 
  public class clsCompanyAELettersValidate
  {
    /// <summary>
    /// Validate "all" lines of the incoming whole row.
    /// </summary>
    public bool ValidateCompanyAELetters(dstCompanyAELetters.tblCompanyAELettersRow vdrCompanyAELetters
                                       , ref List<clsBLLMessage> rlsBLLMessage )
    {
        // The try block is empty, so this always returns true and never adds messages; every
        // CompanyAELetters row passes.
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
