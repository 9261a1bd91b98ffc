/*
 * Mirrors DbEntityComplete, holding a list of clsResult under the same lsBeneficiary name. The
 * getter returns the stored list reference, which is null until assigned.
 */
namespace OBROTOR.Classes.WebAPI.Complex
{
    using OBROTOR.Classes.WebAPI.Responses;
    using System.Collections.Generic;

    public class DbEntityCompleteResult
    {
        private List<clsResult> _lsBeneficiary;

        public List<clsResult> lsBeneficiary
        {
            get { return this._lsBeneficiary; }
            set { this._lsBeneficiary = value; }
        }
    }
}
