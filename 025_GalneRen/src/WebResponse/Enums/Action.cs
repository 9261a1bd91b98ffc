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
}
