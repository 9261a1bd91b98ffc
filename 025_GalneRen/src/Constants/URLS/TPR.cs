namespace GalneRen.Constants.URLS
{
    /// <summary>
    /// Links to The MiraRex page on staging dates.
    /// </summary>
    public class TPR
    {
        public const string strFindOutStagingDate = "http://www.themirarex.gov.uk/employers/staging-date.aspx";
    }
}
