/*
 * Internal class holding only an empty internal constructor and a private message constant for an
 * unset user id.
 */
using BRASAVEL;
using BRASAVEL.Classes.WebAPI.Responses;
using System.Web;
using Newtonsoft.Json;
using GalneRen;
using GalneRen.WebResponse;
using DORVAVO.Datasets.Standard;

namespace CyteFen
{
   internal class clsTransaction
  {
    internal clsTransaction()
    {

    }

    #region Error
    private const string mstr_USER_NOT_SET = "lngFKUser is not set.";
    #endregion
  } // class clsTransaction
} // namespace CyteFen
