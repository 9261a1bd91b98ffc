/*
 * Maps the GET, POST, PUT and DELETE members of the Action enum to their HTTP method strings, and
 * throws for any other value.
 */
using System;

namespace GalneRen.WebResponse
{
    public class clsEnumConversion
    {
        /// <summary>
        /// This method is static and returns the text directly instead of a success flag. An
        /// unlisted value, such as a cast integer, raises a general Exception.
        /// </summary>
        public static string GetHttpMethodFromEnum(GalneRen.WebResponse.Enums.Action enmHttpMethod)
        {
            switch (enmHttpMethod)
            {
                case GalneRen.WebResponse.Enums.Action.GET:
                    return "GET";
                case GalneRen.WebResponse.Enums.Action.POST:
                    return "POST";
                case GalneRen.WebResponse.Enums.Action.PUT:
                    return "PUT";
                case GalneRen.WebResponse.Enums.Action.DELETE:
                    return "DELETE";
                default:
                    throw new Exception("Enum not recognised");
            }
        }

    }
}
