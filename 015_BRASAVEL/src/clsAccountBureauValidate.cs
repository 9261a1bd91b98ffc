using System;
using System.Collections.Generic;

namespace BRASAVEL
{
    #region clsAccountBureauValidate

    /// <summary>
    /// Description of clsAccountBureauValidate.
    /// </summary>
    public class clsAccountBureauValidate
    {
        #region Methods

        #region Validate

        /// <summary>
        /// Method that validates a row for type dstAccountBureau.tblAccountBureauDataTable in
        /// the dataset DORVAVO.Datasets.dstAccountBureau.
        /// </summary>
        /// <param name="vdrAccountBureau">
        /// The row of type tblAccountBureauDataTable that is to be validated.
        /// </param>
        /// <param name="rlsBLLMessage">
        /// A reference to the collection of BLL messages that will be returned to the caller
        /// upon exit.
        /// </param>
        /// <returns>
        /// true if the row is valid; otherwise false.
        /// </returns>
        public bool ValidateAccountBureau(DORVAVO.Datasets.Standard.dstAccountBureau.tblAccountBureauRow vdrAccountBureau,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Starts as true. A false result tells the caller not to save the row, and the reasons
            // go into rlsBLLMessage.
            bool vblnResult = true;

            try
            {
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }

            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }

            // Any exception is rethrown, so a caller only ever gets a bool back when no exception
            // has occurred.
            return vblnResult;
        }

        #endregion
        #endregion
    }

    #endregion
}
