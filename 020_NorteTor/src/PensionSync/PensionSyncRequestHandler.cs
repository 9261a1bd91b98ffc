using System;
using System.Xml.Serialization;

namespace NorteTor.PensionSync
{
    #region INTERMEDIARY_REQUEST

    /// <summary>
    /// Creates the intermediary account: its name and the employer and destination pairs it acts
    /// for. Element names match the IntermediaryResult reply.
    /// </summary>
    [XmlRoot("Intermediary")]
    public class clsIntermediaryRequest
    {
        [XmlElement("Name")]
        public string strName;

        [XmlElement("Scopes")]
        public clsScope[] arrScope;
    }

    #endregion

    #region INTERMEDIARY_SCOPE_REQUEST

    /// <summary>
    /// Asks whether one employer and destination pair needs authorisation. The body is a single
    /// Scope, the same element the intermediary reply lists.
    /// </summary>
    [XmlRoot("Scope")]
    public class clsScopeRequest : clsScope
    {
    }

    #endregion

    #region INTERMEDIARY_CREDENTIALS_REQUEST

    /// <summary>
    /// Sets the login the service uses for one employer and destination pair.
    /// </summary>
    [XmlRoot("ScopeCredentials")]
    public class clsScopeDestinationCredentialRequest : clsScope
    {
        [XmlArray("DestinationCredentials")]
        [XmlArrayItem("Credential")]
        public clsDestinationCredentialRequest[] objDestinationCredentials;
    }

    public class clsDestinationCredentialRequest
    {
        [XmlElement("Username")]
        public string strUsername;

        [XmlElement("Password")]
        public string strPassword;
    }

    #endregion
}
