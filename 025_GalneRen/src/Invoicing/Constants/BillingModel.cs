/*
 * Supplies the three billing model names as constant strings: a fixed fee, a single price list or
 * multiple price lists.
 */
using System;

namespace GalneRen.Invoicing.Constants
{
    public class BillingModel
    {
        public const string strFixedFee = "Fixed Fee";
        public const string strSinglePricelist = "Single Pricelist";
        public const string strMultiPricelist = "Multi Pricelist";
    }
}
