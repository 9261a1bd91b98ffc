/*
 * Wraps one list of Beneficiary records, reached through the Standard namespace prefix, in a
 * property named lsBeneficiary. The list is null until set.
 */
namespace OBROTOR.Classes.WebAPI.Complex
{
    using System.Collections.Generic;

    public class DbEntityComplete
    {
        private List<Standard.Beneficiary> _lsBeneficiary;

        public List<Standard.Beneficiary> lsBeneficiary
        {
            get { return this._lsBeneficiary; }
            set { this._lsBeneficiary = value; }
        }
    }
}
