/*
 * Holds one message's title, location, description, type and URL as plain get/set properties over
 * private fields, with constructors that fill in more of them step by step. MessageSummary joins
 * only the descriptions from a list of such messages into one string, one per line. Any field a
 * constructor does not set keeps its default: null for the strings and the enum's zero value for
 * the type.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;

namespace DraleRix.Generic
{
    public class clsMessage
    {
        private string _MessageTitle;
        private string _MessageLocation;
        private string _MessageDescription;
        private DraleRix.Generic.Enums.MessageType _MessageType;
        private string _URL;
        public string MessageTitle
        {
            get
            {
                return _MessageTitle;
            }
            set
            {
                _MessageTitle = value;
            }
        }
        public string MessageLocation
        {
            get
            {
                return _MessageLocation;
            }
            set
            {
                _MessageLocation = value;
            }
        }
        public string MessageDescription
        {
            get
            {
                return _MessageDescription;
            }
            set
            {
                _MessageDescription = value;
            }
        }
        public DraleRix.Generic.Enums.MessageType MessageType
        {
            get
            {
                return _MessageType;
            }
            set
            {
                _MessageType = value;
            }
        }
        public string URL
        {
            get
            {
                return _URL;
            }
            set
            {
                _URL = value;
            }
        }
        public clsMessage() { }
        /// <summary>
        /// Sets only the description and type, so title, location and URL stay null.
        /// </summary>
        public clsMessage(string strMessageDescription, DraleRix.Generic.Enums.MessageType enmMessageType)
        {
            MessageDescription = strMessageDescription;
            MessageType = enmMessageType;
        }
        public clsMessage(string strMessageTitle, string strMessageLocation, string strMessageDescription, DraleRix.Generic.Enums.MessageType enmMessageType)
        {
            MessageTitle = strMessageTitle;
            MessageLocation = strMessageLocation;
            MessageDescription = strMessageDescription;
            MessageType = enmMessageType;
        }
        /// <summary>
        /// Same as the four-argument constructor, plus the URL.
        /// </summary>
        public clsMessage(string strMessageTitle, string strMessageLocation, string strMessageDescription, DraleRix.Generic.Enums.MessageType enmMessageType, string strURL)
        {
            MessageTitle = strMessageTitle;
            MessageLocation = strMessageLocation;
            MessageDescription = strMessageDescription;
            MessageType = enmMessageType;
            URL = strURL;
        }
        /// <summary>
        /// Each description is followed by Environment.NewLine, so the result ends with a newline:
        /// messages "A" and "B" give "A", newline, "B", newline. An empty list gives an empty
        /// string, and a null description adds just the newline.
        /// </summary>
        public static string MessageSummary(List<clsMessage> vlsMessage)
        {
            System.Text.StringBuilder sb = new System.Text.StringBuilder();
            try
            {
                // A null list or a null item throws here, and the catch passes that exception on
                // to the caller.
                foreach (clsMessage item in vlsMessage)
                {
                    sb.Append(item.MessageDescription + Environment.NewLine);
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return sb.ToString();
        }
    }
}
