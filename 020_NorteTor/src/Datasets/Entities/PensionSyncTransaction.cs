namespace NorteTor.Datasets.Entities
{
    /// <summary>
    /// A pension sync job submitted in this run: the transaction row's key and the job id the
    /// service returned, kept so the job can be polled afterwards.
    /// </summary>
    public class PensionSyncTransaction
    {
        public string strJobID { get; set; } = "";

        public int intTransactionID { get; set; }
    }
}
