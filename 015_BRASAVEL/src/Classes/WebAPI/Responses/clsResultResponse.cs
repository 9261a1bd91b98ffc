/*
 * Wraps a list of clsResult entries; the list is null until a caller assigns one.
 */
using System.Collections.Generic;


namespace BRASAVEL.Classes.WebAPI.Responses
{
    public class clsResultResponse
    {
        private List<clsResult> mlsResult;

        public List<clsResult> lsResult { get => mlsResult; set => mlsResult = value; }
    }
}
