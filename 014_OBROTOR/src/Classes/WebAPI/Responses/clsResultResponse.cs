/*
 * Wraps a list of clsResult objects in one property; the list stays null until a caller assigns
 * one.
 */
using System.Collections.Generic;

namespace OBROTOR.Classes.WebAPI.Responses
{
    public class clsResultResponse
    {
        private List<clsResult> lstRESULT;
       
        public List<clsResult> lsResult
        {
            get
            {
                return this.lstRESULT;
            }
            set
            {
                this.lstRESULT = value;

            }
        }
    
    }
}
