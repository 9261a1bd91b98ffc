using System;
using System.Collections.Generic;

using System.Data.SqlClient;
using DORVAVO;

namespace BRASAVEL
{
    /// <summary>
    /// Business-layer entry point for contact types. Each call creates its own data-layer object,
    /// so the class holds no state between calls.
    /// </summary>
    [System.ComponentModel.DataObject()]
    public class clsContactType
    {
        // This method accesses the data access layer.
        public bool GetContactTypeRow(int vintPK, ref DORVAVO.Datasets.Standard.dstContactType.tblContactTypeDataTable rdtContactType)
        {
            // Starts at true but is always overwritten by the data-layer result or left behind by
            // a rethrow.
            bool blnWorked = true;
            clsDALContactType oclsContactType = new clsDALContactType();

            try
            {
                // The table is passed by ref, so the data layer may fill it in place or replace
                // the reference the caller holds.
                blnWorked = oclsContactType.SelectRow(vintPK, ref rdtContactType);
            }

            catch (SqlException objException)
            {
                // Setting false here has no effect on the caller because the next line rethrows;
                // the caller sees the exception, not a false result.
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        // This method accesses the data access layer.
        public bool GetContactTypeRows(ref DORVAVO.Datasets.Standard.dstContactType.tblContactTypeDataTable rdtContactType)
        {
            bool blnWorked = true;
            clsDALContactType oclsContactType = new clsDALContactType();

            try
            {
                blnWorked = oclsContactType.SelectRows(ref rdtContactType);
            }

            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        // This method accesses the data access layer.
        public bool DeleteContactTypeRow(int vintPK)
        {
            bool blnWorked = true;
            clsDALContactType oclsContactType = new clsDALContactType();

            try
            {
                blnWorked = oclsContactType.DeleteRow(vintPK);
            }

            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        // This method accesses the data access layer.
        public bool DeleteContactTypeRows()
        {
            bool blnWorked = true;
            clsDALContactType oclsContactType = new clsDALContactType();

            try
            {
                blnWorked = oclsContactType.DeleteRows();
            }

            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        // This method calls validate and then passes the data to the data access layer.
        public bool InsertRow(DORVAVO.Datasets.Standard.dstContactType.tblContactTypeRow vdrContactType, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnWorked = true;
            clsDALContactType oclsContactType = new clsDALContactType();
            clsContactTypeValidate oclsContactTypeValidate = new clsContactTypeValidate();

            try
            {
                // Validation adds its messages to the caller's list, so a caller reusing one list
                // across several rows gets the messages of all of them.
                if (oclsContactTypeValidate.ValidateContactType(vdrContactType, ref rlsBLLMessage))
                {
                    blnWorked = oclsContactType.InsertRow(vdrContactType, ref rintPKRowJustInserted);
                }
                else
                {
                    blnWorked = false;
                }
            }
            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        // This method passes in a transaction connection.
        public bool InsertRow
        (
            DORVAVO.Datasets.Standard.dstContactType.tblContactTypeRow vdrContactType,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage, 
            ref SqlConnection rcnn,  
            ref SqlTransaction rtrn
        )
        {
            bool blnWorked = true;
            clsDALContactType oclsContactType = new clsDALContactType();
            clsContactTypeValidate oclsContactTypeValidate = new clsContactTypeValidate();

            try
            {
                if (oclsContactTypeValidate.ValidateContactType(vdrContactType, ref rlsBLLMessage))
                {
                    blnWorked = oclsContactType.InsertRow(vdrContactType, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnWorked = false;
                }
            }
            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }



        // This method calls validate and then passes the data to the data access layer.
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstContactType.tblContactTypeRow vdrContactType, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnWorked = true;
            clsDALContactType oclsContactType = new clsDALContactType();
            clsContactTypeValidate oclsContactTypeValidate = new clsContactTypeValidate();

            try
            {
                if (oclsContactTypeValidate.ValidateContactType(vdrContactType, ref rlsBLLMessage))
                {
                    blnWorked = oclsContactType.UpdateRow(vdrContactType);
                }
                else
                {
                    blnWorked = false;
                }
            }
            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        // This method passes in a transaction connection.
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstContactType.tblContactTypeRow vdrContactType, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnWorked = true;
            clsDALContactType oclsContactType = new clsDALContactType();
            clsContactTypeValidate oclsContactTypeValidate = new clsContactTypeValidate();

            try
            {
                if (oclsContactTypeValidate.ValidateContactType(vdrContactType, ref rlsBLLMessage))
                {
                    blnWorked = oclsContactType.UpdateRow(vdrContactType, ref rcnn, ref rtrn);
                }
                else
                {
                    blnWorked = false;
                }
            }
            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        // This method passes the data to the data access layer.
        public bool SaveRow(DORVAVO.Datasets.Standard.dstContactType.tblContactTypeRow vdrContactType, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnWorked = true;
            clsDALContactType oclsContactType = new clsDALContactType();

            try
            {
                // A new row must carry a key of zero or less to be inserted. A positive key that
                // no longer exists goes to the update path instead.
                if (vdrContactType.lngPKContactType > 0)
                {
                    blnWorked = oclsContactType.UpdateRow(vdrContactType);
                }
                else
                {
                    // The new key comes back only through rintPKRowJustInserted. The row's own key
                    // field is not set here.
                    blnWorked = oclsContactType.InsertRow(vdrContactType, ref rintPKRowJustInserted);
                }
            }

            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        // This method passes in a transaction connection.
        public bool SaveRow(DORVAVO.Datasets.Standard.dstContactType.tblContactTypeRow vdrContactType, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnWorked = true;
            clsDALContactType oclsContactType = new clsDALContactType();
            

            try
            {
                if (vdrContactType.lngPKContactType > 0)
                {
                    blnWorked = oclsContactType.UpdateRow(vdrContactType, ref rcnn, ref rtrn);
                }
                else
                {
                    blnWorked = oclsContactType.InsertRow(vdrContactType, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }

            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        
        // This method accesses the data access layer.
        public bool GetRowsByFKContact(int vintFK, ref DORVAVO.Datasets.Standard.dstContactType.tblContactTypeDataTable rdtContactType)
        {
            bool blnWorked = true;
            clsDALContactType oclsContactType = new clsDALContactType();

            try
            {
                blnWorked = oclsContactType.SelectByFKContact(vintFK, ref rdtContactType);
            }

            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }

            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        // This method accesses the data access layer.
        public bool DeleteRowsByFKContact(int vintFK)
        {
            bool blnWorked = true;
            clsDALContactType oclsContactType = new clsDALContactType();

            try
            {
                blnWorked = oclsContactType.DeleteByFKContact(vintFK);
            }
            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        // This method accesses the data access layer.
        public bool GetContactTypesByCompany(int vintFKCompany, ref DORVAVO.Datasets.Standard.dstContactType.tblContactTypeDataTable rdtContactType)
        {
            bool blnWorked = true;
            clsDALContactType oclsContactType = new clsDALContactType();

            try
            {
                blnWorked = oclsContactType.SelectContactTypesByCompany(vintFKCompany, ref rdtContactType);
            }
            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        /// <summary>
        /// Fills the table with contact types for one contact, passing through to the data layer's
        /// distinct selection.
        /// </summary>
        public bool GetDistinctContactTypesByContact(int vintFKContact, ref DORVAVO.Datasets.Standard.dstContactType.tblContactTypeDataTable rdtContactType)
        {
            bool blnWorked = true;
            clsDALContactType oclsContactType = new clsDALContactType();

            try
            {
                blnWorked = oclsContactType.SelectDistinctContactTypesByFKContact(vintFKContact, ref rdtContactType);
            }
            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        /// <summary>
        /// Fills the table with the contact type that matches both the contact and the type value.
        /// </summary>
        public bool GetContactTypeByContactandenmContactType(int vintFKContact, int vlngenmContactType, ref DORVAVO.Datasets.Standard.dstContactType.tblContactTypeDataTable rdtContactType)
        {
            bool blnWorked = true;
            clsDALContactType oclsContactType = new clsDALContactType();

            try
            {
                blnWorked = oclsContactType.SelectContactTypeByContactandenmContactType(vintFKContact,vlngenmContactType,ref rdtContactType);
            }
            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        /// <summary>
        /// Returns the key of the contact type for this contact and type, or 0 when the data layer
        /// reports no success. The lookup runs outside any transaction, so it cannot see rows that
        /// are still uncommitted in another transaction.
        /// </summary>
        public static int GetContactTypePKByContactandenmContactType(int vintFKContact, int vlngenmContactType)
        {
            clsDALContactType oclsContactType = new clsDALContactType();
            DORVAVO.Datasets.Standard.dstContactType.tblContactTypeDataTable dtContactType = new DORVAVO.Datasets.Standard.dstContactType.tblContactTypeDataTable();
            int intPKContactType = 0;

            try
            {
                // Only the first row is read. If several rows match, the others are ignored.
                if (oclsContactType.SelectContactTypeByContactandenmContactType(vintFKContact, vlngenmContactType, ref dtContactType))
                {
                    // The key is read from the first row only when the select returned true.
                    intPKContactType = dtContactType[0].lngPKContactType;
                }
            }
            catch (SqlException objException)
            {
                throw objException;
            }
            catch (Exception objException)
            {
                throw objException;
            }

            return intPKContactType;
        }


    }
}
