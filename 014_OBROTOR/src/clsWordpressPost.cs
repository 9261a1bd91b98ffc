/*
 * Fetches lists of posts from a local web service and turns the XML reply into objects. Each fetch
 * fills placeholders in a fixed URL template and sends a GET through the web-service helper. Only
 * when the helper reports success does it deserialize the reply into a clsWordpressPostResponse,
 * which is handed back through the ref parameter. The same post class is both the item type inside
 * that response and the owner of the fetch methods, and XmlSerializer rebuilds each post through
 * its public properties and parameterless constructor.
 */
using GalneRen;
using GalneRen.WebService;
using GalneRen.WebService.Enums;
using System;
using System.Collections.Generic;
using System.IO;
using System.Xml.Serialization;

namespace BRASAVEL
{
    public class clsWordpressPost
    {
        /// <summary>
        /// Backing fields for the properties below. XmlSerializer ignores private fields, so it
        /// matches reply elements to the public property names, not to these.
        /// </summary>
        private int mintPostID;
        private string mstrPostTitle;
        private string mstrPostCategory;
        private string mstrAuthorName;
        private string mstrPostExcerpt;
        private DateTime mdtmPostDate;
        private string mstrPostName;
        private string mstrPostURL;
        private string mstrPostInfo;

        public int lngPostID { get => mintPostID; set => mintPostID = value; }
        public string strPostTitle { get => mstrPostTitle; set => mstrPostTitle = value; }
        public string strPostCategory { get => mstrPostCategory; set => mstrPostCategory = value; }
        public string strAuthorName { get => mstrAuthorName; set => mstrAuthorName = value; }
        public string strPostExcerpt { get => mstrPostExcerpt; set => mstrPostExcerpt = value; }
        public DateTime dtmPostDate { get => mdtmPostDate; set => mdtmPostDate = value; }
        public string strPostName { get => mstrPostName; set => mstrPostName = value; }
        public string strPostURL { get => mstrPostURL; set => mstrPostURL = value; }
        public string strPostInfo { get => mstrPostInfo; set => mstrPostInfo = value; }

        /// <summary>
        /// XmlSerializer needs a public parameterless constructor to create each post while
        /// deserializing.
        /// </summary>
        public clsWordpressPost()
        { }

        public clsWordpressPost(int vlngPostID, string vstrPostTitle, string vstrPostCategory, string vstrAuthorName, string vstrPostExcerpt, DateTime vdtmPostDate, string vstrPostName, string vstrPostURL, string vstrPostInfo)
        {
            lngPostID = vlngPostID;
            strPostTitle = vstrPostTitle;
            strPostCategory = vstrPostCategory;
            strAuthorName = vstrAuthorName;
            strPostExcerpt = vstrPostExcerpt;
            dtmPostDate = vdtmPostDate;
            strPostName = vstrPostName;
            strPostURL = vstrPostURL;
            strPostInfo = vstrPostInfo;
        }

        public bool GetBlogPosts(int intCategoryPK, int intNumberofPosts, ref clsWordpressPostResponse robjPostResponse, ref List<clsBLLMessage> rlsMessage)
        {
            bool blnResult = true;
            clsWebServiceHelper objWebServiceHelper = new clsWebServiceHelper();
            XmlSerializer serializer = new XmlSerializer(typeof(clsWordpressPostResponse));

            // Placeholders are filled by plain text replacement, so category 7 and a limit of 5
            // put 7 and 5 in their two path segments. Numbers are written with ToString, so a
            // negative value lands in the path exactly as given.
            string strURL = "http://localhost:56418/wordpress/BlogPosts/{categorypk}/{postlimit}";
            string strXMLResult = "";

            try
            {
                strURL = strURL.Replace("{postlimit}", intNumberofPosts.ToString());
                strURL = strURL.Replace("{categorypk}", intCategoryPK.ToString());

                blnResult = objWebServiceHelper.SubmitWebServiceRequest(
                    strURL,
                    "GET", "",
                    RequestContentType.Default,
                    ResponseAcceptType.Default,
                    null,
                    ref strXMLResult,
                    ref rlsMessage
                    );

                // On failure the helper's result is returned as is, and robjPostResponse keeps
                // whatever the caller passed in.
                if (blnResult)
                {
                    // Deserialize throws on text that is not the expected XML, and that exception
                    // reaches the caller through the catch below.
                    robjPostResponse = (clsWordpressPostResponse)serializer.Deserialize(new StringReader(strXMLResult));
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }
            return blnResult;
        }

        public bool GetKBPosts(int intNumberofPosts, ref clsWordpressPostResponse robjPostResponse, ref List<clsBLLMessage> rlsMessage)
        {
            bool blnResult = true;
            clsWebServiceHelper objWebServiceHelper = new clsWebServiceHelper();
            XmlSerializer serializer = new XmlSerializer(typeof(clsWordpressPostResponse));

            string strURL = "http://localhost:56418/wordpress/KBPosts/{postlimit}";
            string strXMLResult = "";

            try
            {
                // Only the post limit is substituted, because this path has no category segment.
                strURL = strURL.Replace("{postlimit}", intNumberofPosts.ToString());

                blnResult = objWebServiceHelper.SubmitWebServiceRequest(
                    strURL,
                    "GET", "",
                    RequestContentType.Default,
                    ResponseAcceptType.Default,
                    null,
                    ref strXMLResult,
                    ref rlsMessage
                    );

                if (blnResult)
                {
                    // Deserialized the same way as the blog posts, so both calls expect the same
                    // reply shape.
                    robjPostResponse = (clsWordpressPostResponse)serializer.Deserialize(new StringReader(strXMLResult));
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }
            return blnResult;
        }
    }

    /// <summary>
    /// Maps the reply's root element to this class. Each child element with the name given below
    /// becomes one list entry, in document order.
    /// </summary>
    [XmlRoot("ArrayOfClsWordpressPost")]
    public class clsWordpressPostResponse
    {
        [XmlElement("clsWordpressPost")]
        public List<clsWordpressPost> lsWordpressPost;
    }
}
