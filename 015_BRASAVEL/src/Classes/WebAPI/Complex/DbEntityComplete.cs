/*
 * Wraps one list of Beneficiary records in a get/set property; the list stays null until a caller
 * assigns it.
 */
using System.Collections.Generic;

namespace BRASAVEL.Classes.WebAPI.Complex
{
    using Standard;

    public class DbEntityComplete
    {
        List<Beneficiary> _lsBeneficiary;

        public List<Beneficiary> lsBeneficiary
        {
            get { return _lsBeneficiary; }
            set { _lsBeneficiary = value; }
        }


    }
}
