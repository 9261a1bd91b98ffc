/*
 * Pairs a long key with a table name string, with no logic of its own.
 */
using Newtonsoft.Json;
/*GENERATED INFORMATION 03/11/2020 10:57:28*/
namespace BRASAVEL.Classes.WebAPI.Complex
{
    public class clsDeleteRequest
    {
        public long intWPK { get; set; }
        public string strTableName { get; set; }
    }
}
