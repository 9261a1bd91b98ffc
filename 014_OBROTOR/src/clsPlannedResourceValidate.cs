using System;
using System.Collections.Generic;
using QUAVOLIX;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Business rule for the datastructure tblPlannedResource
    /// </summary>
    public class clsPlannedResourceValidate
    {
        /// <summary>
        /// Validate tblPlannedResource data structure including create validation messages
        /// </summary>
        /// <param name="vdrPlannedResource">tblPlannedResource row to validate</param>
        /// <param name="rlsBLLMessage">validation messages</param>
        /// <returns>true/false, true if successfully validated, false otherwise</returns>
        public bool ValidatePlannedResource(dstPlannedResource.tblPlannedResourceRow vdrPlannedResource, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // The try block is empty, so this always returns true and adds no messages.
            bool blnReturn = true;

            try
            {
            }

            catch (SqlException excSQL)
            {
                blnReturn = false;
                throw excSQL;
            }

            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;

        }//ValidatePlannedResource

    }//End clsPlannedResourceValidate

}
