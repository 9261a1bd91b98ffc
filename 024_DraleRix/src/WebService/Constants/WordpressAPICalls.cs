/*
 * Holds route templates on a local host; braced parts such as {postlimit} must be replaced with
 * values before a request is made.
 */
namespace DraleRix.WebService.Constants
{
    public class WordpressAPICalls
    {
        #region Constants
            public const string strGetKBPosts = @"http://localhost:56418/wordpress/KBPosts/{postlimit}";
            public const string strGetBlogPosts = @"http://localhost:56418/wordpress/BlogPosts/{categorypk}/{postlimit}";
            public const string strGetVersionResponder = @"http://localhost:56418/wordpress/VersionResponder/{taxyear}/{variant}";
        #endregion Constants
    }
}
