/*
 * Carries one recorded field change as plain get/set properties: table, field and data type names,
 * old and new values held as strings, two keys, a company key, two integer state codes, the
 * creating user and two timestamps. It has no logic of its own.
 */
using System;

namespace BRASAVEL.Classes.WebAPI
{
    namespace Standard
    {
        public class clsTempUpdate
        {
            public System.DateTime dtmCreated { get; set; }
            public System.DateTime dtmDownloaded { get; set; }
            public int lngenmRowState { get; set; }
            public int lngWFKCompany { get; set; }
            public long lngWPKTempUpdate { get; set; }
            public long lngWebPrimaryKey { get; set; }
            public int lngenmProcessState { get; set; }
            public string strCreatedByUser { get; set; }
            public string strDataType { get; set; }
            public string strFieldName { get; set; }
            public string strNewValue { get; set; }
            public string strOldValue { get; set; }
            public string strTableName { get; set; }

        }

    }
}
