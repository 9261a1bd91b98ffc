/*
 * Supplies the name, amount and type header texts for the regular charge management table.
 */
using System;

namespace GalneRen.Invoicing.Constants
{
    public class ManageRegularChargeDGVHeaders
    {
        public const string strName = "Name";
        public const string strAmount = "Amount";
        public const string strAmountType = "Type";
    }
}
