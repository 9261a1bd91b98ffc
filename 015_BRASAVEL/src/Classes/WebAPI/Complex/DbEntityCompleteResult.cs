/*
 * Holds one list of clsResult entries under lsBeneficiary, the same name DbEntityComplete uses; it
 * is null until a caller sets it.
 */
using System.Collections.Generic;

namespace BRASAVEL.Classes.WebAPI.Complex
{
    using Standard;
    using Responses;

    public class DbEntityCompleteResult
    {
        List<clsResult> _lsBeneficiary;

        public List<clsResult> lsBeneficiary
        {
            get { return _lsBeneficiary; }
            set { _lsBeneficiary = value; }
        }
    }
}
