/*
 * Validates one user team row by failing whenever the caller's message list already holds any
 * messages.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;

namespace BRASAVEL
{
    using DORVAVO.Datasets.Standard;

    public class clsUserTeamValidate
    {
        public bool ValidateUserTeam(dstUserTeam.tblUserTeamRow vdrUserTeam, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool _Success = true;

            try
            {
                // Only the count matters: a list with 2 messages returns false and an empty one
                // returns true; a null list throws, and the catch rethrows it.
                if (rlsBLLMessage.Count > 0)
                {
                    _Success = false;
                }
            }
            catch (SqlException e)
            {
                _Success = false;
                throw e;
            }
            catch (Exception e)
            {
                _Success = false;
                throw e;
            }

            return _Success;
        }
    }
}
