using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Business wrapper over the data layer for staff team rows. It validates before inserts and
    /// updates, and each save chooses update or insert from the row's key.
    /// </summary>
    public class clsTeam
    {
        /// <summary>
        /// Sets a new row's starting values before it is filled in. The team name starts as an
        /// empty string, so the field is set, not left null.
        /// </summary>
        public Boolean SetRowDefaults(ref dstTeam.tblTeamRow rdrTeam)
        {
            Boolean blnSetRowDefaults = true;

            try
            {
                // Setting this here means later code that reads the team name does not hit an
                // unset column on a new row.
                rdrTeam.strTeamName = "";
            }
            catch (System.Data.SqlClient.SqlException myException)
            { //Handles any SQL errors
                blnSetRowDefaults = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            catch (System.Exception myException)
            { //Handles any other errors
                blnSetRowDefaults = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            return blnSetRowDefaults;
        }

        /// <summary>
        /// Fills the caller's table with the team whose key is vintPK.
        /// </summary>
        public Boolean GetTeamRow(Int32 vintPK,
             ref dstTeam.tblTeamDataTable rdtTeam)
        {
            Boolean blnRtn = true;
            DORVAVO.clsDALTeam clsDALTeam = new DORVAVO.clsDALTeam();
            try
            {
                blnRtn = clsDALTeam.SelectRow(vintPK, ref rdtTeam);
            }
            catch (System.Data.SqlClient.SqlException myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            catch (System.Exception myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            return blnRtn;
        }
        /// <summary>
        /// Fills the caller's table with every team row, in the order the data layer returns them.
        /// </summary>
        public Boolean GetTeamRows(ref dstTeam.tblTeamDataTable rdtTeam)
        {
            Boolean blnRtn = true;
            DORVAVO.clsDALTeam clsDALTeam = new DORVAVO.clsDALTeam();

            try
            {
                blnRtn = clsDALTeam.SelectRows(ref rdtTeam);
            }
            catch (System.Data.SqlClient.SqlException myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            catch (System.Exception myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            return blnRtn;
        }
        /// <summary>
        /// Removes the team with key vintPK. The result is exactly what the data layer reports.
        /// </summary>
        public Boolean DeleteTeamRow(Int32 vintPK)
        {
            Boolean blnRtn = true;
            DORVAVO.clsDALTeam clsDALTeam = new DORVAVO.clsDALTeam();
            try
            {
                blnRtn = clsDALTeam.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            catch (System.Exception myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            return blnRtn;
        }
        /// <summary>
        /// Removes every team row.
        /// </summary>
        public Boolean DeleteTeamRows()
        {
            Boolean blnRtn = true;
            DORVAVO.clsDALTeam clsDALTeam = new DORVAVO.clsDALTeam();

            try
            {
                blnRtn = clsDALTeam.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            catch (System.Exception myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            return blnRtn;
        }
        /// <summary>
        /// Validates the team row, then inserts it in its own database work. On success
        /// rintPKRowJustInserted holds the new key.
        /// </summary>
        public Boolean InsertRow(dstTeam.tblTeamRow vdrTeam,
             ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnInsertRow = true;
            DORVAVO.clsDALTeam clsDALTeam = new DORVAVO.clsDALTeam();
            clsTeamValidate clsTeamValidate = new clsTeamValidate();

            try
            {
                // A row that fails validation is never sent to the database. The reasons are left
                // in rlsBLLMessage.
                if (clsTeamValidate.ValidateTeam(vdrTeam, ref rlsBLLMessage))
                {
                    blnInsertRow = clsDALTeam.InsertRow(vdrTeam, ref rintPKRowJustInserted);
                }
                else
                { blnInsertRow = false; }
            }
            catch (System.Data.SqlClient.SqlException myException)
            {
                blnInsertRow = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            catch (System.Exception myException)
            {
                blnInsertRow = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            return blnInsertRow;
        }
        /// <summary>
        /// Validated insert on the caller's connection and transaction. Commit or rollback is left
        /// to the caller.
        /// </summary>
        public Boolean InsertRow(dstTeam.tblTeamRow vdrTeam,
             ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnInsertRow = true;
            DORVAVO.clsDALTeam clsDALTeam = new DORVAVO.clsDALTeam();
            clsTeamValidate clsTeamValidate = new clsTeamValidate();

            try
            {
                if (clsTeamValidate.ValidateTeam(vdrTeam, ref rlsBLLMessage))
                {
                    blnInsertRow = clsDALTeam.InsertRow(vdrTeam, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                { blnInsertRow = false; }
            }
            catch (System.Data.SqlClient.SqlException myException)
            {
                blnInsertRow = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            catch (System.Exception myException)
            {
                blnInsertRow = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            return blnInsertRow;
        }
        /// <summary>
        /// Validates the team row, then updates the record its key names.
        /// </summary>
        public Boolean UpdateRow(dstTeam.tblTeamRow vdrTeam,
             ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnUpdateRow = true;
            DORVAVO.clsDALTeam clsDALTeam = new DORVAVO.clsDALTeam();
            clsTeamValidate clsTeamValidate = new clsTeamValidate();

            try
            {
                if (clsTeamValidate.ValidateTeam(vdrTeam, ref rlsBLLMessage))
                {
                    blnUpdateRow = clsDALTeam.UpdateRow(vdrTeam);
                }
                else
                { blnUpdateRow = false; }
            }
            catch (System.Data.SqlClient.SqlException myException)
            {
                blnUpdateRow = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            catch (System.Exception myException)
            {
                blnUpdateRow = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            return blnUpdateRow;
        }
        /// <summary>
        /// Validated update on the caller's connection and transaction.
        /// </summary>
        public Boolean UpdateRow(dstTeam.tblTeamRow vdrTeam,
             ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnUpdateRow = true;
            DORVAVO.clsDALTeam clsDALTeam = new DORVAVO.clsDALTeam();
            clsTeamValidate clsTeamValidate = new clsTeamValidate();

            try
            {
                if (clsTeamValidate.ValidateTeam(vdrTeam, ref rlsBLLMessage))
                {
                    blnUpdateRow = clsDALTeam.UpdateRow(vdrTeam, ref rcnn, ref rtrn);
                }
                else
                { blnUpdateRow = false; }
            }
            catch (System.Data.SqlClient.SqlException myException)
            {
                blnUpdateRow = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            catch (System.Exception myException)
            {
                blnUpdateRow = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            return blnUpdateRow;
        }
        /// <summary>
        /// Chooses update or insert from the team key. It calls this class's UpdateRow and
        /// InsertRow, so validation always runs and rlsBLLMessage is filled on failure.
        /// </summary>
        public Boolean SaveRow(dstTeam.tblTeamRow vdrTeam,
             ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnOK = true;
            try
            {
                // A key above zero means an existing team to update. Zero or below means a new
                // team to insert.
                if (vdrTeam.lngPKTeam > 0)
                {
                    blnOK = UpdateRow(vdrTeam, ref rlsBLLMessage);
                }
                else
                {
                    // rintPKRowJustInserted changes only on this insert branch.
                    blnOK = InsertRow(vdrTeam, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (System.Data.SqlClient.SqlException myException)
            {
                blnOK = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            catch (System.Exception myException)
            {
                blnOK = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            return blnOK;
        }
        /// <summary>
        /// Transaction form of SaveRow. Both branches pass the caller's connection and transaction
        /// through, so the save is part of the caller's unit of work.
        /// </summary>
        public Boolean SaveRow(dstTeam.tblTeamRow vdrTeam,
             ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnOK = true;
            try
            {
                if (vdrTeam.lngPKTeam > 0)
                {
                    blnOK = UpdateRow(vdrTeam, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnOK = InsertRow(vdrTeam, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException myException)
            {
                blnOK = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            catch (System.Exception myException)
            {
                blnOK = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            return blnOK;
        }
        /// <summary>
        /// Fills the caller's table with every team, sorted by team name, for lists where the order
        /// matters.
        /// </summary>
        public Boolean GetTeamRowsOrderByTeamName(ref dstTeam.tblTeamDataTable rdtTeam)
        {
            Boolean blnRtn = true;
            DORVAVO.clsDALTeam clsDALTeam = new DORVAVO.clsDALTeam();

            try
            {
                blnRtn = clsDALTeam.SelectRowsOrderByTeamName(ref rdtTeam);
            }
            catch (System.Data.SqlClient.SqlException myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            catch (System.Exception myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            return blnRtn;
        }
    }
}
