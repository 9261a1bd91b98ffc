using System.Collections.Generic;
using GalneRen.Generic;
using GalneRen.Generic.Enums;

namespace BRASAVEL
{
    /// <summary>
    /// A message the business layer hands back to its caller (validation, warnings, errors).
    /// </summary>
    public class clsBLLMessage
    {
        public clsBLLMessage() { }

        public clsBLLMessage(string vstrMessageDescription, clsEnum.enmMessageType venmMessageType)
        {
            MessageDescription = vstrMessageDescription;
            MessageType = venmMessageType;
        }

        public clsBLLMessage(string vstrMessageTitle, string vstrMessageLocation, string vstrMessageDescription, clsEnum.enmMessageType venmMessageType)
            : this(vstrMessageDescription, venmMessageType)
        {
            MessageTitle = vstrMessageTitle;
            MessageLocation = vstrMessageLocation;
        }

        public clsBLLMessage(string vstrMessageTitle, string vstrMessageLocation, string vstrMessageDescription, clsEnum.enmMessageType venmMessageType, string vstrURL)
            : this(vstrMessageTitle, vstrMessageLocation, vstrMessageDescription, venmMessageType)
        {
            URL = vstrURL;
        }

        public string MessageTitle { get; set; }

        public string MessageLocation { get; set; }

        public string MessageDescription { get; set; }

        public clsEnum.enmMessageType MessageType { get; set; }

        /// <summary>
        /// A help page for the message, if any.
        /// </summary>
        public string URL { get; set; }

        /// <summary>
        /// Adds the shared library's messages to rlsBLLMessage. A shared Failure becomes an Error and
        /// a Validation message a Critical one (this layer's blocking validation message).
        /// </summary>
        public bool ConvertSharedMessageToBLLMessage(List<clsMessage> vlsMessage, ref List<clsBLLMessage> rlsBLLMessage)
        {
            if (rlsBLLMessage == null) { rlsBLLMessage = new List<clsBLLMessage>(); }
            if (vlsMessage == null) { return true; }

            foreach (clsMessage objMessage in vlsMessage)
            {
                clsEnum.enmMessageType enmType;
                switch (objMessage.MessageType)
                {
                    case GalneRen.Generic.Enums.MessageType.Failure: enmType = clsEnum.enmMessageType.Error; break;
                    case GalneRen.Generic.Enums.MessageType.Validation: enmType = clsEnum.enmMessageType.Critical; break;
                    default: enmType = (clsEnum.enmMessageType)(int)objMessage.MessageType; break;
                }
                rlsBLLMessage.Add(new clsBLLMessage(objMessage.MessageTitle, objMessage.MessageLocation, objMessage.MessageDescription, enmType, objMessage.URL));
            }
            return true;
        }

        /// <summary>
        /// Adds this layer's messages to the shared library's list rlsMessage. Success has no shared
        /// counterpart and goes as Information.
        /// </summary>
        public bool ConvertBLLMessageToSharedMessage(ref List<clsMessage> rlsMessage, List<clsBLLMessage> vlsBLLMessage)
        {
            if (rlsMessage == null) { rlsMessage = new List<clsMessage>(); }
            if (vlsBLLMessage == null) { return true; }

            foreach (clsBLLMessage objBLLMessage in vlsBLLMessage)
            {
                clsMessage objMessage = new clsMessage();
                objMessage.MessageTitle = objBLLMessage.MessageTitle;
                objMessage.MessageLocation = objBLLMessage.MessageLocation;
                objMessage.MessageDescription = objBLLMessage.MessageDescription;
                objMessage.MessageType = objBLLMessage.MessageType == clsEnum.enmMessageType.Success
                    ? GalneRen.Generic.Enums.MessageType.Information
                    : (GalneRen.Generic.Enums.MessageType)(int)objBLLMessage.MessageType;
                objMessage.URL = objBLLMessage.URL;
                rlsMessage.Add(objMessage);
            }
            return true;
        }
    }
}
