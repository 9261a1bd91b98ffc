/*
 * Checks that a person row has a non-blank forename, surname, first address line, postcode, work
 * email and telephone number. Each failing check adds its own Critical message to the caller's
 * list and sets the result to false. Because the checks do not stop at the first failure, one call
 * reports every missing field at once.
 */
using System.Collections.Generic;

namespace OBROTOR
{

    public class clsPersonValidate
    {
        public bool ValidatePerson(
        QUAVOLIX.Datasets.Standard.dstPerson.tblPersonRow vdrPerson,
        ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            try
            {
                // Trimming before the length test makes whitespace-only text count as missing. For
                // example, "   " fails, while " Ann " passes and is left untrimmed in the row.
                if (vdrPerson.strForenames.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(
                    new clsBLLMessage(
                    "Error: Forename should be supplied",
                    clsEnum.enmMessageType.Critical));
                    success = false;
                }
                if (vdrPerson.strSurname.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(
                    new clsBLLMessage(
                    "Error: Surname should be supplied",
                    clsEnum.enmMessageType.Critical));
                    success = false;
                }
                if (vdrPerson.strAddress1.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(
                    new clsBLLMessage(
                    "Error: Address line 1 should be supplied",
                    clsEnum.enmMessageType.Critical));
                    success = false;
                }
                if (vdrPerson.strPostCode.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(
                    new clsBLLMessage(
                    "Error: Postcode should be supplied",
                    clsEnum.enmMessageType.Critical));
                    success = false;
                }
                // Only presence is checked here. The email address and telephone number are not
                // tested for format.
                if (vdrPerson.strWorkEmailAddress.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(
                    new clsBLLMessage(
                    "Error: Work email address should be supplied",
                    clsEnum.enmMessageType.Critical));
                    success = false;
                }
                if (vdrPerson.strTelephoneNumber.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(
                    new clsBLLMessage(
                    "Error: Telephone number should be supplied",
                    clsEnum.enmMessageType.Critical));
                    success = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLExcep)
            {
                success = false;
                throw SQLExcep;
            }
            catch (System.Exception Excep)
            {
                success = false;
                throw Excep;
            }
            return success;
        }

    }
}
