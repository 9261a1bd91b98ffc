using System;
using System.Xml.Serialization;

namespace NorteTor.NEST.NESTRetrieveMemberNotifiedStoppedContributionsResponse
{
	[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://www.ws.nestpensions.org.uk/ns/RetrieveMemberNotifiedStoppedContributionsResponse")]
	[System.Xml.Serialization.XmlRootAttribute(Namespace = "http://www.ws.nestpensions.org.uk/ns/RetrieveMemberNotifiedStoppedContributionsResponse", IsNullable = false)]
	public class RetrieveMemberNotifiedStoppedContributionsResponse
	{

		private HeaderInputDetailsType headerField;

		private Detail[] memberDetailsField;

		private TotalDetailsType totalDetailsField;

		private ErrorInfoType[] messagesField;

		public HeaderInputDetailsType Header
		{
			get
			{
				return this.headerField;
			}
			set
			{
				this.headerField = value;
			}
		}

		[System.Xml.Serialization.XmlElementAttribute("MemberDetails")]
		public Detail[] MemberDetails
		{
			get
			{
				return this.memberDetailsField;
			}
			set
			{
				this.memberDetailsField = value;
			}
		}

		public TotalDetailsType TotalDetails
		{
			get
			{
				return this.totalDetailsField;
			}
			set
			{
				this.totalDetailsField = value;
			}
		}

		[System.Xml.Serialization.XmlArrayItemAttribute("Record", Namespace = "http://www.ws.nestpensions.org.uk/ns/Message", IsNullable = false)]
		public ErrorInfoType[] Messages
		{
			get
			{
				return this.messagesField;
			}
			set
			{
				this.messagesField = value;
			}
		}
	}

	[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://www.ws.nestpensions.org.uk/ns/Response")]
	[System.Xml.Serialization.XmlIncludeAttribute(typeof(HeaderInputDetailsType))]
	public class ResponseHeaderType
	{

		private string acknowledgementIDField;

		private EmployerType employerField;

		[System.Xml.Serialization.XmlElementAttribute(DataType = "integer")]
		public string AcknowledgementID
		{
			get
			{
				return this.acknowledgementIDField;
			}
			set
			{
				this.acknowledgementIDField = value;
			}
		}

		public EmployerType Employer
		{
			get
			{
				return this.employerField;
			}
			set
			{
				this.employerField = value;
			}
		}
	}

	[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://www.ws.nestpensions.org.uk/ns/Response")]
	public class HeaderInputDetailsType : ResponseHeaderType
	{

		private System.DateTime fromDateField;

		private bool fromDateFieldSpecified;

		private System.DateTime toDateField;

		private bool toDateFieldSpecified;

		[System.Xml.Serialization.XmlElementAttribute(DataType = "date")]
		public System.DateTime FromDate
		{
			get
			{
				return this.fromDateField;
			}
			set
			{
				this.fromDateField = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public bool FromDateSpecified
		{
			get
			{
				return this.fromDateFieldSpecified;
			}
			set
			{
				this.fromDateFieldSpecified = value;
			}
		}

		[System.Xml.Serialization.XmlElementAttribute(DataType = "date")]
		public System.DateTime ToDate
		{
			get
			{
				return this.toDateField;
			}
			set
			{
				this.toDateField = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public bool ToDateSpecified
		{
			get
			{
				return this.toDateFieldSpecified;
			}
			set
			{
				this.toDateFieldSpecified = value;
			}
		}
	}

	[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://www.ws.nestpensions.org.uk/ns/Employer")]
	public class EmployerType
	{

		private string nESTEmployerReferenceNumberField;

		public string NESTEmployerReferenceNumber
		{
			get
			{
				return this.nESTEmployerReferenceNumberField;
			}
			set
			{
				this.nESTEmployerReferenceNumberField = value;
			}
		}
	}

	[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://www.ws.nestpensions.org.uk/ns/Message")]
	public class InfoType
	{

		private string infoCodeField;

		private string infoMessageField;

		public string InfoCode
		{
			get
			{
				return this.infoCodeField;
			}
			set
			{
				this.infoCodeField = value;
			}
		}

		public string InfoMessage
		{
			get
			{
				return this.infoMessageField;
			}
			set
			{
				this.infoMessageField = value;
			}
		}
	}

	[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://www.ws.nestpensions.org.uk/ns/Message")]
	public class ErrorType
	{

		private string errorCodeField;

		private string errorMessageField;

		public string ErrorCode
		{
			get
			{
				return this.errorCodeField;
			}
			set
			{
				this.errorCodeField = value;
			}
		}

		public string ErrorMessage
		{
			get
			{
				return this.errorMessageField;
			}
			set
			{
				this.errorMessageField = value;
			}
		}
	}

	[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://www.ws.nestpensions.org.uk/ns/Message")]
	public class ErrorInfoType
	{

		private ErrorType[] errorField;

		private InfoType[] infoField;

		private string uniqueRecordIdentifierField;

		private string attributeNameField;

		[System.Xml.Serialization.XmlElementAttribute("Error")]
		public ErrorType[] Error
		{
			get
			{
				return this.errorField;
			}
			set
			{
				this.errorField = value;
			}
		}

		[System.Xml.Serialization.XmlElementAttribute("Info")]
		public InfoType[] Info
		{
			get
			{
				return this.infoField;
			}
			set
			{
				this.infoField = value;
			}
		}

		[System.Xml.Serialization.XmlAttributeAttribute()]
		public string UniqueRecordIdentifier
		{
			get
			{
				return this.uniqueRecordIdentifierField;
			}
			set
			{
				this.uniqueRecordIdentifierField = value;
			}
		}

		[System.Xml.Serialization.XmlAttributeAttribute()]
		public string AttributeName
		{
			get
			{
				return this.attributeNameField;
			}
			set
			{
				this.attributeNameField = value;
			}
		}
	}

	[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://www.ws.nestpensions.org.uk/ns/RetrieveMemberNotifiedStoppedContributionsResponse")]
	public class TotalDetailsType
	{

		private string totalNumberOfMemberRecordsField;

		[System.Xml.Serialization.XmlElementAttribute(DataType = "integer")]
		public string TotalNumberOfMemberRecords
		{
			get
			{
				return this.totalNumberOfMemberRecordsField;
			}
			set
			{
				this.totalNumberOfMemberRecordsField = value;
			}
		}
	}

	[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://www.ws.nestpensions.org.uk/ns/Member")]
	public class RetrieveMemberNotifiedStoppedContributionsType
	{

		private string recordSequenceNumberField;

		private string forenameField;

		private string surnameField;

		private string nINumberField;

		private string alternativeUniqueIdField;

		private System.DateTime dateOfBirthField;

		[System.Xml.Serialization.XmlElementAttribute(DataType = "integer")]
		public string RecordSequenceNumber
		{
			get
			{
				return this.recordSequenceNumberField;
			}
			set
			{
				this.recordSequenceNumberField = value;
			}
		}

		public string Forename
		{
			get
			{
				return this.forenameField;
			}
			set
			{
				this.forenameField = value;
			}
		}

		public string Surname
		{
			get
			{
				return this.surnameField;
			}
			set
			{
				this.surnameField = value;
			}
		}

		public string NINumber
		{
			get
			{
				return this.nINumberField;
			}
			set
			{
				this.nINumberField = value;
			}
		}

		public string AlternativeUniqueId
		{
			get
			{
				return this.alternativeUniqueIdField;
			}
			set
			{
				this.alternativeUniqueIdField = value;
			}
		}

		[System.Xml.Serialization.XmlElementAttribute(DataType = "date")]
		public System.DateTime DateOfBirth
		{
			get
			{
				return this.dateOfBirthField;
			}
			set
			{
				this.dateOfBirthField = value;
			}
		}
	}
}
