namespace BRASAVEL.Classes.WebAPI.Responses
{
    /// <summary>
    /// The portal's answer to a login: the outcome and, on success, the user's session.
    /// </summary>
    public class clsAuthenticateResponse
    {
        public clsResult objResult { get; set; }

        public clsUserSession objUserSession { get; set; }
    }
}
