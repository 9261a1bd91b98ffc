/*
 * Two classes paired by field name: one holds each destination's display name, and the other holds
 * its short code. Adding a destination means adding a same-named field to both, or the pairing by
 * name breaks.
 */
namespace DraleRix.Pensions.Constants
{
    public class PensionSyncDestination
    {
        public const string strNONE = "None";
        public const string strPENSION_PLAYPEN = "Pension Playpen";
        public const string strLEGAL_AND_GENERAL = "Legal & General";
        public const string strPEOPLES_PENSION = "People's Pension";
        public const string strSMART_PENSION = "Smart Pension";
        public const string strNOW = "NOW:Pensions";
        public const string strAVIVA = "Aviva";
    }



    /// <summary>
    /// Provider codes keyed by the same field names as PensionSyncDestination; each provider code
    /// here is three capital letters.
    /// </summary>
    public class PensionSyncDestinationCode
    {
        public const string strNONE = "";
        public const string strPENSION_PLAYPEN = "PPP";
        public const string strLEGAL_AND_GENERAL = "LGS";
        public const string strPEOPLES_PENSION = "TPP";
        public const string strSMART_PENSION = "SMP";
        public const string strNOW = "NOW";      
        public const string strAVIVA = "AVC";
    }
}
