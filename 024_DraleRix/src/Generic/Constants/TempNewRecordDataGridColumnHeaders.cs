/*
 * Holds six column header texts: a name and a description for an entity and for a related entity,
 * then a user column and a date column; being const, the text is copied into each caller at
 * compile time.
 */
namespace DraleRix.Generic.Constants
{
    public class TempNewRecordDataGridColumnHeaders
    {
        #region Constants
            public const string strRelatedEntityDescription = "Related Entity Description";
            public const string strRelatedEntityName = "Related Entity Name";
            public const string strEntityName = "Entity Name";
            public const string strEntityDescription = "Entity Description";
            public const string strDownloadedByUser = "Downloaded by User";
            public const string strDateDownloaded = "Date Downloaded";
        #endregion Constants
    }
}
