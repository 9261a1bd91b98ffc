using System;

namespace DraleRix.Portal.Enums
{
    /// <summary>
    /// Specifies whether a Portal field exists in the local database.
    /// </summary>
    [Flags]
    public enum PortalFieldExistsInLocalDB
    {
        /// <summary>
        /// Implicit values are 0, 1, 2 and 3. Under [Flags], 3 is also Exists | NotPresent, so
        /// HasFlag(Exists) or HasFlag(NotPresent) is true for RequiresConversion, and ToString on 3
        /// gives RequiresConversion.
        /// </summary>
        None,
        Exists, 
        NotPresent,
        RequiresConversion
    }
}
