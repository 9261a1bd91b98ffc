/*
 * Holds the header texts for a company's regular charges table: name, amount, rate and amount
 * type.
 */
using System;

namespace GalneRen.Invoicing.Constants
{
    public class CompanyRegularChargeDGVHeaders
    {
        public const string strName = "Name";
        public const string strAmount = "Amount";
        public const string strRate = "Rate";
        public const string strAmountType = "Type";
    }
}
