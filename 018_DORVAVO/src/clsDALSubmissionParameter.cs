/*
 * Adds the values of one submission row as typed parameters to a SqlCommand the caller prepared,
 * adding the key only for updates and replacing null columns with fixed defaults.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using GalneRen;
using DORVAVO.Datasets;
namespace DORVAVO
   {
      class clsDALSubmissionParameter
         {
         /// <summary>
         /// Appends to rcmd.Parameters, so calling it twice on one command adds each name again;
         /// the caller still sets the command text and runs it.
         /// </summary>
         public bool SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstSubmission.tblSubmissionRow vdrSubmission,
            clsEnum.enmSQLOperation venmSQLOperation)
            {
            bool SetParameterRet = true;
            try
               {
               // Only an Update adds @lngPK; any other operation leaves the key out.
               if (venmSQLOperation == DORVAVO.clsEnum.enmSQLOperation.Update)
                  {
                  rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrSubmission.lngPKSubmission;
                  }
               // IsNull is checked by column name first because a typed row property throws on a
               // null column; a null company is sent as 0.
               if (vdrSubmission.IsNull("lngFKCompany"))
                  {
                  rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                  }
               else
                  {
                  rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrSubmission.lngFKCompany;
                  }
               if (vdrSubmission.IsNull("dtmFBIScheduleDateTime"))
                  {
                  // A null schedule time is sent as clsDefaultColumnValues.dtm_DEFAULT_VALUE and a
                  // null file name as an empty string.
                  rcmd.Parameters.Add("@dtmFBIScheduleDateTime", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                  }
               else
                  {
                  rcmd.Parameters.Add("@dtmFBIScheduleDateTime", SqlDbType.DateTime).Value = vdrSubmission.dtmFBIScheduleDateTime;
                  }
               if (vdrSubmission.IsNull("strEOYFileName"))
                  {
                  rcmd.Parameters.Add("@strEOYFileName", SqlDbType.NVarChar).Value = "";
                  }
               else
                  {
                  rcmd.Parameters.Add("@strEOYFileName", SqlDbType.NVarChar).Value = vdrSubmission.strEOYFileName;
                  }
               }
            catch (SqlException e)
               {
               SetParameterRet = false;
               throw e;
               }
            catch (Exception e)
               {
               SetParameterRet = false;
               throw e;
               }

            return SetParameterRet;
            }
         }
   }
