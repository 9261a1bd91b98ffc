/*
 * Holds six column captions for company contacts. They are display text, so two-word captions such
 * as Work Email keep their space.
 */
using System;

namespace GalneRen.Payroll.Constants
{
    public class CompanyContactsDataGridColumnHeaders
    {
       
         public const string strForenames = "Forenames";

        public const string strSurname = "Surname";

        public const string strTelephone = "Telephone";

        public const string strMobile = "Mobile";

        public const string strWorkEmail= "Work Email";

        public const string strContactType = "Contact Type";
    }
}
