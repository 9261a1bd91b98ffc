/*
 * Holds header texts for a grid of field changes, one column each for table, field, new value, old
 * value, user and date.
 */
namespace DraleRix.Generic.Constants
{
    public class TempUpdateDataGridColumnHeaders
    {
        #region Constants
            public const string strTableName = "Table Name";
            public const string strFieldName = "Field Name";
            public const string strNewValue = "New Value";
            public const string strOldValue = "Old Value";
            /// <summary>
            /// The header shown is Updated by User, whatever the member name says.
            /// </summary>
            public const string strCreatedByUser = "Updated by User";
            public const string strDateCreated = "Date Created";
        #endregion Constants
    }
}
