/*
 * Checks that a row has a non-blank name and a type key of at least 1, adding a Critical message
 * for each check that fails. Both checks always run, so one call can add two messages. It returns
 * false if either check failed.
 */
using System;
using System.Data.SqlTypes;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets;
using DORVAVO.Datasets.Standard;
using BELDAVO;
using System.Web;
/*GENERATED INFORMATION 03/11/2020 10:57:28*/
namespace BRASAVEL
{
    public class clsBeneficiaryValidate
    {
        public bool ValidateBeneficiary(dstBeneficiary.tblBeneficiaryRow vdrBeneficiary, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bln = true;
            clsDALBeneficiaryType dal = new clsDALBeneficiaryType();
            dstBeneficiaryType.tblBeneficiaryTypeDataTable dt = new dstBeneficiaryType.tblBeneficiaryTypeDataTable();
            try
            {
                // Trim runs before the length test, so a value of only spaces counts as empty: "
                // " trims to length 0 and adds the message.
                if(vdrBeneficiary.strBeneficiary.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Error: Provider must be supplied", clsEnum.enmMessageType.Critical));
                    bln = false;
                }
                // Zero and negative keys are both rejected; for example, 0 fails the test below 1
                // and adds the message.
                if(vdrBeneficiary.lngFKBeneficiaryType < 1)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Error: Provider Type must be supplied", clsEnum.enmMessageType.Critical));
                    bln = false;
                }
            }
            catch (SqlException ex)
            {
                bln = false;
                throw ex;
            }
            catch (Exception ex)
            {
                bln = false;
                throw ex;
            }
            return bln;
        }
    }
}
