using System;
using System.Collections.Generic;
using BRASAVEL;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;
using Newtonsoft.Json;

namespace BRASAVEL
{
    /// <summary>
    /// Business layer for tblAEGroup. Each method wraps one clsDALAEGroup call. Exceptions are
    /// rethrown, so a false return only ever comes from the DAL or from failed validation.
    /// </summary>
    public class clsAEGroup
    {
        /// <summary>
        /// Inserts the default "(None)" group for a company on its own connection. This path does
        /// not call clsAEGroupValidate, and the message list is not read.
        /// </summary>
        public bool InsertNoneRow(int vintFKCompany, int vintWPKCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnAllWentWell = true;

            try
            {
                //Create a new table to hold the data to insert
                dstAEGroup.tblAEGroupDataTable dtbAEGroup = new dstAEGroup.tblAEGroupDataTable();

                //Create new row ready for inserting into table
                dstAEGroup.tblAEGroupRow drwAEGroup = (dstAEGroup.tblAEGroupRow)dtbAEGroup.NewRow();

                // Both the local and the W company keys are set, so the row can be found by either
                // GetRowsByFKCompany or GetRowsByWFKCompany.
                drwAEGroup.lngFKCompany = vintFKCompany;
                drwAEGroup.lngWFKCompany = vintWPKCompany;
                drwAEGroup.strAEGroup = "(None)";
                

                //Populate our DAL object with the required BLL data
                clsDALAEGroup ldalAEGroup = new clsDALAEGroup();

                //new insert
                blnAllWentWell = ldalAEGroup.InsertRow(drwAEGroup, ref rintPKRowJustInserted);
            }
            catch (SqlException ex)
            {
                blnAllWentWell = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnAllWentWell = false;
                throw ex;
            }

            return blnAllWentWell;
        }

        /// <summary>
        /// Inserts the "(None)" group inside the caller's connection and transaction. The caller
        /// owns the commit or rollback, so nothing is saved if the transaction is rolled back.
        /// </summary>
        public bool InsertNoneRow(int vintFKCompany, long vintWPKCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnAllWentWell = true;

            try
            {
                //Create a new table to hold the data to insert
                dstAEGroup.tblAEGroupDataTable dtbAEGroup = new dstAEGroup.tblAEGroupDataTable();

                //Create new row ready for inserting into table
                dstAEGroup.tblAEGroupRow drwAEGroup = (dstAEGroup.tblAEGroupRow)dtbAEGroup.NewRow();

                // Both the local and the W company keys are set, so the row can be found by either
                // GetRowsByFKCompany or GetRowsByWFKCompany.
                drwAEGroup.lngFKCompany = vintFKCompany;
                drwAEGroup.lngWFKCompany = Convert.ToInt32(vintWPKCompany);
                drwAEGroup.strAEGroup = "(None)";



                //Populate our DAL object with the required BLL data
                clsDALAEGroup ldalAEGroup = new clsDALAEGroup();

                //new insert
                blnAllWentWell = ldalAEGroup.InsertRow(drwAEGroup, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
            }
            catch (SqlException ex)
            {
                blnAllWentWell = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnAllWentWell = false;
                throw ex;
            }

            return blnAllWentWell;
        }


        /// <summary>
        /// This function selects the row of the employee of vlngFKEmployee
        /// </summary>
        /// <param name="vlngFKEmployee"></param>
        /// <param name="rdtAEGroup"></param>
        /// <returns></returns>
        public bool GetAEGroupByEmployee(int vlngFKEmployee, ref dstAEGroup.tblAEGroupDataTable rdtAEGroup)
        {
            bool blnAllWentWell = true;
            clsDALAEGroup ldalAEGroup = new clsDALAEGroup();

            try
            {
                blnAllWentWell = ldalAEGroup.SelectAEGroupByEmployee(vlngFKEmployee, ref rdtAEGroup);
            }
            catch (SqlException ex)
            {
                blnAllWentWell = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnAllWentWell = false;
                throw ex;
            }

            return blnAllWentWell;
        }

        /// <summary>
        /// Looks a group up by its exact name within one company. For example, "(None)" finds the
        /// default group that InsertNoneRow creates.
        /// </summary>
        public bool GetAEGroupByNameForCompany(int vlngFKCompany,string vstrAEGroup, ref dstAEGroup.tblAEGroupDataTable rdtAEGroup)
        {
            bool blnAllWentWell = true;
            clsDALAEGroup ldalAEGroup = new clsDALAEGroup();

            try
            {
                blnAllWentWell = ldalAEGroup.SelectAEGroupByNameForCompany(vlngFKCompany,vstrAEGroup, ref rdtAEGroup);
            }
            catch (SqlException ex)
            {
                blnAllWentWell = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnAllWentWell = false;
                throw ex;
            }

            return blnAllWentWell;
        }


        /// <summary>
        /// Returns the AE Group the Primary Key associated with a given WPKAEGroup
        /// </summary>
        /// <param name="lngWPKAEGroup">The WPKAEGroup to be searched for</param>
        /// <returns>An integer representing the Primary Key if the WPKAEGroup exists and otherwise zero</returns>
        public static int GetAEGroupPKFromWPK(int lngWPKAEGroup)
        {
            int intPKAEGroup = 0;
            dstAEGroup.tblAEGroupDataTable AEGroupTable = new dstAEGroup.tblAEGroupDataTable();
            clsAEGroup AEGroupBLL = new clsAEGroup();
            try
            {
                // A true result is taken to mean at least one row. If two rows share the W key,
                // the first one wins. If true comes back with no rows, the indexer throws.
                if (AEGroupBLL.GetRowsByWPKAEGroup(lngWPKAEGroup, ref AEGroupTable))
                {
                    intPKAEGroup = AEGroupTable[0].lngPKAEGroup;
                }
            }
            catch (SqlException)
            {
                throw;
            }
            catch (Exception)
            {
                throw;
            }

            return intPKAEGroup;
        }

        /// <summary>
        /// Sets the default values for a new row using the create new row function
        /// and sets any NOT NULL field that are not primative variables
        /// </summary>
        /// <param name="rdrAEGroup">ref: new data row</param>
        /// <returns>    True:    Sets defaults successfully
        ///         False:   Set defaults unsuccessfully
        /// </returns>
        public bool SetRowDefaults(ref dstAEGroup.tblAEGroupRow rdrAEGroup)
        {
            bool blnAllWentWell = true;

            try
            {
                //DO NOT REMOVE THE FOLLOWING LINES OF CODE
                //IF YOU DO THEN YOU RISK RUNTIME ERRORS BY
                //MISSING OUT FIELDS THAT ARE NOT NULL IN THE
                //DATABASE

                //Default values of fields
                rdrAEGroup.strAEGroup = "";
                // A company key of 0 links to no company, so the caller must set the real keys
                // before saving.
                rdrAEGroup.lngFKCompany = 0;
                rdrAEGroup.strNestGroupReference = "";
                rdrAEGroup.lngWPKAEGroup = 0;
                rdrAEGroup.lngWFKCompany = 0;
                // A portal status of 0 is the starting value for a new group.
                rdrAEGroup.lngenmPortalStatus = 0;
            }
            catch (SqlException ex)
            {
                blnAllWentWell = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnAllWentWell = false;
                throw ex;
            }

            //Return value
            return blnAllWentWell;
        }


        /// <summary>
        /// Gets one row of the tblAEGroup by primary key lngPKAEGroup
        /// </summary>
        /// <param name="vintPK">int: lngPKAEGroup</param>
        /// <param name="rdtAEGroup">ref: tblAEGroup containing one row</param>
        /// <returns>    True:    Received row of data
        ///    False:   Data not received
        /// </returns>
        public bool GetAEGroupRow(int vintPK, ref dstAEGroup.tblAEGroupDataTable rdtAEGroup)
        {
            bool blnAllWentWell = true;
            clsDALAEGroup ldalAEGroup = new clsDALAEGroup();

            try
            {
                blnAllWentWell = ldalAEGroup.SelectRow(vintPK, ref rdtAEGroup);
            }
            catch (SqlException ex)
            {
                blnAllWentWell = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnAllWentWell = false;
                throw ex;
            }

            return blnAllWentWell;
        }
        /// <summary>
        /// Gets one or many rows from the tblAEGroup
        /// </summary>
        /// <param name="rdtAEGroup">ref: tblAEGroup containing 1 or more rows</param>
        /// <returns>    True:    Received rows of data
        ///    False:   Data not received
        /// </returns>
        public bool GetAEGroupRows(ref dstAEGroup.tblAEGroupDataTable rdtAEGroup)
        {
            bool blnAllWentWell = true;
            clsDALAEGroup ldalAEGroup = new clsDALAEGroup();

            try
            {
                blnAllWentWell = ldalAEGroup.SelectRows(ref rdtAEGroup);
            }
            catch (SqlException ex)
            {
                blnAllWentWell = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnAllWentWell = false;
                throw ex;
            }

            return blnAllWentWell;
        }
        /// <summary>
        /// Deletes one row from the tblAEGroup by primary key lngPKAEGroup
        /// </summary>
        /// <param name="vintPK">int: lngPKAEGroup</param>
        /// <returns>    True:    Deleted successfully
        ///    False:   Deleted unsuccessfully
        /// </returns>
        public bool DeleteAEGroupRow(int vintPK)
        {
            bool blnAllWentWell = true;
            clsDALAEGroup ldalAEGroup = new clsDALAEGroup();

            try
            {
                blnAllWentWell = ldalAEGroup.DeleteRow(vintPK);
            }
            catch (SqlException ex)
            {
                blnAllWentWell = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnAllWentWell = false;
                throw ex;
            }

            return blnAllWentWell;
        }
        /// <summary>
        /// Deletes all rows from the tblAEGroup
        /// </summary>
        /// <returns>    True:    Deleted successfully
        ///    False:   Deleted unsuccessfully
        /// </returns>
        public bool DeleteAEGroupRows()
        {
            bool blnAllWentWell = true;
            clsDALAEGroup ldalAEGroup = new clsDALAEGroup();

            try
            {
                blnAllWentWell = ldalAEGroup.DeleteRows();
            }
            catch (SqlException ex)
            {
                blnAllWentWell = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnAllWentWell = false;
                throw ex;
            }

            return blnAllWentWell;
        }
        /// <summary>
        /// Inserts one row into the tblAEGroup ready for saving
        /// </summary>
        /// <param name="vdrAEGroup">Row of data in tblAEGroup</param>
        /// <param name="rintPKRowJustInserted">ref: PK of row just created</param>
        /// <param name="rlsBLLMessage">BLL Messages</param>
        /// <returns>    True:    Insert completed successfully
        ///    False:   Insert unsuccessful
        /// </returns>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow vdrAEGroup, ref int rintPKRowJustInserted, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
        {
            bool blnAllWentWell = true;
            clsDALAEGroup ldalAEGroup = new clsDALAEGroup();
            clsAEGroupValidate lblAEGroup = new clsAEGroupValidate();

            try
            {
                // ValidateAEGroup may add messages to rlsBLLMessage. The caller reads those
                // messages to see why the insert was refused.
                if (lblAEGroup.ValidateAEGroup(vdrAEGroup, ref rlsBLLMessage))
                {
                    blnAllWentWell = ldalAEGroup.InsertRow(vdrAEGroup, ref rintPKRowJustInserted);
                }
                else
                {
                    blnAllWentWell = false;
                }
            }
            catch (SqlException ex)
            {
                blnAllWentWell = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnAllWentWell = false;
                throw ex;
            }

            return blnAllWentWell;
        }

        /// <summary>
        /// Same as InsertRow, but it uses the caller's connection and transaction so several writes
        /// commit or roll back together.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow vdrAEGroup, ref int rintPKRowJustInserted, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnAllWentWell = true;
            clsDALAEGroup ldalAEGroup = new clsDALAEGroup();
            clsAEGroupValidate lblAEGroup = new clsAEGroupValidate();

            try
            {
                if (lblAEGroup.ValidateAEGroup(vdrAEGroup, ref rlsBLLMessage))
                {
                    blnAllWentWell = ldalAEGroup.InsertRow(vdrAEGroup, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnAllWentWell = false;
                }
            }
            catch (SqlException ex)
            {
                blnAllWentWell = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnAllWentWell = false;
                throw ex;
            }

            return blnAllWentWell;
        }

        /// <summary>
        /// Updates one row into the tblAEGroup ready for saving
        /// </summary>
        /// <param name="vdrAEGroup">Row of data in tblAEGroup ready for updating</param>
        /// <param name="rlsBLLMessage">BLL Messages</param>
        /// <returns>    True:    Update completed successfully
        ///    False:   Update unsuccessful
        /// </returns>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow vdrAEGroup, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
        {
            bool blnAllWentWell = true;
            clsDALAEGroup ldalAEGroup = new clsDALAEGroup();
            clsAEGroupValidate lblAEGroup = new clsAEGroupValidate();

            try
            {
                if (lblAEGroup.ValidateAEGroup(vdrAEGroup, ref rlsBLLMessage))
                {
                    blnAllWentWell = ldalAEGroup.UpdateRow(vdrAEGroup);
                }
                else
                {
                    blnAllWentWell = false;
                }
            }
            catch (SqlException ex)
            {
                blnAllWentWell = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnAllWentWell = false;
                throw ex;
            }

            return blnAllWentWell;
        }

        /// <summary>
        /// Transaction overload of UpdateRow. The caller owns rcnn and rtrn and their commit or
        /// rollback.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow vdrAEGroup, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnAllWentWell = true;
            clsDALAEGroup ldalAEGroup = new clsDALAEGroup();
            clsAEGroupValidate lblAEGroup = new clsAEGroupValidate();

            try
            {
                if (lblAEGroup.ValidateAEGroup(vdrAEGroup, ref rlsBLLMessage))
                {
                    blnAllWentWell = ldalAEGroup.UpdateRow(vdrAEGroup, ref rcnn, ref rtrn);
                }
                else
                {
                    blnAllWentWell = false;
                }
            }
            catch (SqlException ex)
            {
                blnAllWentWell = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnAllWentWell = false;
                throw ex;
            }

            return blnAllWentWell;
        }

        /// <summary>
        /// Saves data to tblAEGroup by allowing boathe inserts and updates
        /// </summary>
        /// <param name="vdrAEGroup">Row of data in tblAEGroup</param>
        /// <param name="rintPKRowJustInserted">ref: PK of row just created</param>
        /// <param name="rlsBLLMessage">BLL Messages</param>
        /// <returns>    True:    Save completed successfully
        ///    False:   Save unsuccessful
        /// </returns>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow vdrAEGroup, ref int rintPKRowJustInserted, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
        {
            bool blnAllWentWell = true;

            try
            {
                //We are either inserting or updating
                if (vdrAEGroup.lngPKAEGroup > 0)
                {
                    //Update
                    blnAllWentWell = UpdateRow(vdrAEGroup, ref rlsBLLMessage);
                }
                else
                {
                    //Insert
                    blnAllWentWell = InsertRow(vdrAEGroup, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException ex)
            {
                blnAllWentWell = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnAllWentWell = false;
                throw ex;
            }

            return blnAllWentWell;
        }

        /// <summary>
        /// Same insert-or-update rule as SaveRow, but both paths run inside the caller's
        /// transaction.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow vdrAEGroup, ref int rintPKRowJustInserted, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnAllWentWell = true;

            try
            {
                //We are either inserting or updating
                if (vdrAEGroup.lngPKAEGroup > 0)
                {
                    //Update
                    blnAllWentWell = UpdateRow(vdrAEGroup, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    //Insert
                    blnAllWentWell = InsertRow(vdrAEGroup, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException ex)
            {
                blnAllWentWell = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnAllWentWell = false;
                throw ex;
            }

            return blnAllWentWell;
        }

        
        /// <summary>
        /// Gets zero or many rows from the tblAEGroup by foreign key lngFKCompany
        /// </summary>
        /// <param name="vintFK">int: lngFKCompany</param>
        /// <param name="rdtAEGroup">ref: tblAEGroup containing 0 or more rows</param>
        /// <returns>    True:    Received row(s) of data
        ///    False:   Data not received
        /// </returns>
        public bool GetRowsByFKCompany(int vintFK, ref dstAEGroup.tblAEGroupDataTable rdtAEGroup)
        {
            bool blnAllWentWell = true;
            clsDALAEGroup ldalAEGroup = new clsDALAEGroup();

            try
            {
                blnAllWentWell = ldalAEGroup.SelectByFKCompany(vintFK, ref rdtAEGroup);
            }
            catch (SqlException ex)
            {
                blnAllWentWell = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnAllWentWell = false;
                throw ex;
            }

            return blnAllWentWell;
        }

        /// <summary>
        /// Gets zero or many rows from the tblAEGroup by foreign key lngWFKCompany
        /// </summary>
        /// <param name="vlngWFK">long: lngWFKCompany</param>
        /// <param name="rdtAEGroup">ref: tblAEGroup containing 0 or more rows</param>
        /// <returns>    True:    Received row(s) of data
        ///    False:   Data not received
        /// </returns>
        public bool GetRowsByWFKCompany(long vlngWFK, ref dstAEGroup.tblAEGroupDataTable rdtAEGroup)
        {
            bool blnAllWentWell = true;
            clsDALAEGroup ldalAEGroup = new clsDALAEGroup();

            try
            {
                blnAllWentWell = ldalAEGroup.SelectByWFKCompany(vlngWFK, ref rdtAEGroup);
            }
            catch (SqlException ex)
            {
                blnAllWentWell = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnAllWentWell = false;
                throw ex;
            }

            return blnAllWentWell;
        }

        /// <summary>
        /// Gets zero or many rows from the tblAEGroup by foreign key enmPortalStatus
        /// </summary>
        /// <param name="venm">enum: enmPortalStatus - DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupDataTable.PortalStatusEnum</param>
        /// <param name="rdtAEGroup">ref: tblAEGroup containing 0 or more rows</param>
        /// <returns>    True:    Received row(s) of data
        ///    False:   Data not received
        /// </returns>
        public bool GetRowsByEnumPortalStatus(int venm, ref dstAEGroup.tblAEGroupDataTable rdtAEGroup)
        {
            bool blnAllWentWell = true;
            clsDALAEGroup ldalAEGroup = new clsDALAEGroup();

            try
            {
                blnAllWentWell = ldalAEGroup.SelectByEnumPortalStatus(venm, ref rdtAEGroup);
            }
            catch (SqlException ex)
            {
                blnAllWentWell = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnAllWentWell = false;
                throw ex;
            }

            return blnAllWentWell;
        }

        /// <summary>
        /// Gets zero or many rows from the tblAEGroup by foreign key lngWPKAEGroup
        /// </summary>
        /// <param name="vlngWPK">long: lngWPKAEGroup</param>
        /// <param name="rdtAEGroup">ref: tblAEGroup containing 0 or more rows</param>
        /// <returns>    True:    Received row(s) of data
        ///    False:   Data not received
        /// </returns>
        public bool GetRowsByWPKAEGroup(int vlngWPK, ref dstAEGroup.tblAEGroupDataTable rdtAEGroup)
        {
            bool blnAllWentWell = true;
            clsDALAEGroup ldalAEGroup = new clsDALAEGroup();

            try
            {
                blnAllWentWell = ldalAEGroup.SelectByWPKAEGroup(vlngWPK, ref rdtAEGroup);
            }
            catch (SqlException ex)
            {
                blnAllWentWell = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnAllWentWell = false;
                throw ex;
            }

            return blnAllWentWell;
        }

        /// <summary>
        /// Deletes rows from the tblAEGroup by foreign key lngFKCompany
        /// </summary>
        /// <param name="vintFK">int: lngFKCompany</param>
        /// <returns>    True:    Deleted successfully
        ///    False:   Deleted unsuccessfully
        /// </returns>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnAllWentWell = true;
            clsDALAEGroup ldalAEGroup = new clsDALAEGroup();

            try
            {
                blnAllWentWell = ldalAEGroup.DeleteByFKCompany(vintFK);
            }
            catch (SqlException ex)
            {
                blnAllWentWell = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnAllWentWell = false;
                throw ex;
            }

            return blnAllWentWell;
        }
        /// <summary>
        /// Deletes rows from the tblAEGroup by foreign key lngWFKCompany
        /// </summary>
        /// <param name="vlngWFK">long: lngWFKCompany</param>
        /// <returns>    True:    Deleted successfully
        ///    False:   Deleted unsuccessfully
        /// </returns>
        public bool DeleteRowsByWFKCompany(long vlngWFK)
        {
            bool blnAllWentWell = true;
            clsDALAEGroup ldalAEGroup = new clsDALAEGroup();

            try
            {
                blnAllWentWell = ldalAEGroup.DeleteByWFKCompany(vlngWFK);
            }
            catch (SqlException ex)
            {
                blnAllWentWell = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnAllWentWell = false;
                throw ex;
            }

            return blnAllWentWell;
        }
    }
}
