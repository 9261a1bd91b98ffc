/*
 * SQL Server data source names; strDev01 names a server and instance, separated by a backslash.
 */
namespace GalneRen.Portal.Constants
{
     public class SQLServerDatasources
     {
          public const string strT1 = "sql-t1.example";
          public const string strDev01 = @"dev01.example\SQL2014";
     }
}
