using System.Data.SqlClient;

using DORVAVO;

namespace BRASAVEL.Classes.Tables.Extended
{
    /// <summary>
    /// Declares no members, so it carries no behaviour of its own.
    /// </summary>
    class clsPayCheckTaxForEmployees
    {
    }
}
