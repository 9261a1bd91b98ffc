/*
 * Requires six text fields on a person row to be non-blank: forenames, surname, first address
 * line, postcode, work email and telephone. Each field is trimmed and tested on its own, and each
 * blank one adds a Critical message to the caller's list. All six checks run even after one fails,
 * so a single call can add up to six messages. The method returns false if any field was blank.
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
    public class clsPersonValidate
    {
        public bool ValidatePerson(dstPerson.tblPersonRow vdrPerson, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bln = true;
            try
            {
                // Trimming first means a value of only spaces is blank too; for example, "  "
                // trims to length 0, adds the forename message and sets the result to false.
                if(vdrPerson.strForenames.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Error: Forename should be supplied", clsEnum.enmMessageType.Critical));
                    bln = false;
                }
                if(vdrPerson.strSurname.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Error: Surname should be supplied", clsEnum.enmMessageType.Critical));
                    bln = false;
                }
                if(vdrPerson.strAddress1.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Error: Address line 1 should be supplied", clsEnum.enmMessageType.Critical));
                    bln = false;
                }
                if(vdrPerson.strPostCode.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Error: Postcode should be supplied", clsEnum.enmMessageType.Critical));
                    bln = false;
                }
                // Only presence is tested here: any non-blank text passes, whatever form it takes.
                if(vdrPerson.strWorkEmailAddress.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Error: Work email address should be supplied", clsEnum.enmMessageType.Critical));
                    bln = false;
                }
                if(vdrPerson.strTelephoneNumber.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Error: Telephone number should be supplied", clsEnum.enmMessageType.Critical));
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
            // The result depends only on these six checks; messages that were already in the list
            // when the call began do not change it.
            return bln;
        }
    }
}
