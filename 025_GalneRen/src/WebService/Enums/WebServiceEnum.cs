/*
 * Content and accept types for web service requests; Default is 0 in each.
 */
namespace GalneRen.WebService.Enums
{
    public  enum RequestContentType
    {
        Default,
        ApplicationXML,
        ApplicationJSON
    }

    public  enum ResponseAcceptType
    {
        Default,
        TextXML  ,
        TextJSON

    }

}
