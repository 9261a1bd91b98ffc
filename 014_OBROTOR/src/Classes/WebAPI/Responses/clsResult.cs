/*
 * Holds one outcome record as plain properties, each reading and writing its own private field
 * with no checks or logic. A clsResultResponse carries a list of these.
 */
using System;
using DraleRix.Portal.Enums;

namespace OBROTOR.Classes.WebAPI.Responses
{
    public class clsResult
    {
        private RecordStatus enmSTATUS;
        private long lngWPK;
        private int intLOCALID;
        /// <summary>
        /// These string fields stay null until set, so code reading strErrorId, strMessage or
        /// strURL must allow for null.
        /// </summary>
        private String strERRORID;
        private String strMESSAGE;
        private String strURLVALUE;

        public RecordStatus enmStatus
        {
            get
            {
                return this.enmSTATUS;
            }
            set
            {
                this.enmSTATUS = value;
            }
        }
        /// <summary>
        /// Typed long and stored in lngWPK, so a caller must hold the value in a 64-bit type;
        /// assigning it to an int needs an explicit cast.
        /// </summary>
        public long intWPK
        {
            get
            {
                return this.lngWPK;
            }
            set
            {
                this.lngWPK = value;
            }
        }
        public int intLocalID
        {
            get
            {
                return this.intLOCALID;
            }
            set
            {
                this.intLOCALID = value;
            }
        }
        public string strErrorId
        {
            get
            {
                return this.strERRORID;
            }
            set
            {
                this.strERRORID = value;
            }
        }
        public string strMessage
        {
            get
            {
                return this.strMESSAGE;
            }
            set
            {
                this.strMESSAGE = value;
            }
        }
        public string strURL
        {
            get
            {
                return this.strURLVALUE;
            }
            set
            {
                this.strURLVALUE = value;
            }
        }
    }
}
