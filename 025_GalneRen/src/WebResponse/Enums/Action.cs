using System;

namespace GalneRen.WebResponse.Enums
{
    /// <summary>
    /// Inside this namespace, the name Action resolves to this enum instead of System.Action, even
    /// with the using System directive.
    /// </summary>
    public  enum Action
    {
        GET,
        POST,
        PUT,         
        DELETE
    }

    /// <summary>
    /// The status number of a portal API result, as clsValidation.ValidateResponse reads it: Success is
    /// Portal.Enums.RecordStatus.Successful.
    /// </summary>
    public enum ResponseStatus
    {
        Success = 1,
        BadAccessToken = 4
    }
}
