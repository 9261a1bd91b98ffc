/*
 * Three caption strings, Name, Recipient and Feature Action, the last of which keeps its inner
 * space.
 */
using System;

namespace GalneRen.Payroll.Constants
{
    public class EmailMessageHeaders
    {

        public const string strName = "Name";
        public const string strRecipient = "Recipient";
        public const string strFeatureAction = "Feature Action";

    }
}
