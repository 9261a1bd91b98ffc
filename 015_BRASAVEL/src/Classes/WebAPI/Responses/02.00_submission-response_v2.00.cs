namespace BRASAVEL.Classes.WebAPI.Responses
{
    /// <summary>
    /// Submission status codes.
    /// </summary>
    public enum SubmissionStatus
    {
        None,
        Successful,
        Partial,
        Failed
    }
}
