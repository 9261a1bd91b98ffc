// The HMRC RTI Full Payment Submission (2017-18) classes that clsFPS1718 reads and that the files beside
// this one lack, in the shape xsd.exe gives the schema's elements (element names as HMRC publishes them).
namespace BRASAVEL.Functions.FPS1718
{
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public class IRheaderPrincipal
    {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public class IRheaderAgent
    {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public class IRheaderManifest
    {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public class IRheaderIRmark
    {
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public IRheaderIRmarkType Type { get; set; }

        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1", IsNullable=false)]
    public class FullPaymentSubmission
    {
        public FullPaymentSubmissionEmpRefs EmpRefs { get; set; }

        [System.Xml.Serialization.XmlElementAttribute("Employee", typeof(FullPaymentSubmissionEmployee))]
        public object[] Items { get; set; }

        public FullPaymentSubmissionFinalSubmission FinalSubmission { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public class FullPaymentSubmissionEmpRefs
    {
        public string OfficeNo { get; set; }

        public string PayeRef { get; set; }

        public string AORef { get; set; }

        [System.Xml.Serialization.XmlElementAttribute("COTAXRef", typeof(string))]
        [System.Xml.Serialization.XmlElementAttribute("SAUTR", typeof(string))]
        [System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")]
        public string Item { get; set; }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public ItemChoiceType ItemElementName { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public class FullPaymentSubmissionEmployee
    {
        public FullPaymentSubmissionEmployeeEmployeeDetails EmployeeDetails { get; set; }

        [System.Xml.Serialization.XmlElementAttribute("Employment")]
        public FullPaymentSubmissionEmployeeEmployment[] Employment { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public class FullPaymentSubmissionEmployeeEmployeeDetails
    {
        public string NINO { get; set; }

        public FullPaymentSubmissionEmployeeEmployeeDetailsName Name { get; set; }

        public FullPaymentSubmissionEmployeeEmployeeDetailsAddress Address { get; set; }

        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime BirthDate { get; set; }

        public FullPaymentSubmissionEmployeeEmployeeDetailsGender Gender { get; set; }

        public string PassportNumber { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public class FullPaymentSubmissionEmployeeEmployeeDetailsName
    {
        public string Ttl { get; set; }

        [System.Xml.Serialization.XmlElementAttribute("Fore")]
        public string[] Fore { get; set; }

        public string Sur { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public class FullPaymentSubmissionEmployeeEmployeeDetailsAddress
    {
        [System.Xml.Serialization.XmlElementAttribute("Line")]
        public string[] Line { get; set; }

        [System.Xml.Serialization.XmlElementAttribute("ForeignCountry", typeof(string))]
        [System.Xml.Serialization.XmlElementAttribute("UKPostcode", typeof(string))]
        [System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")]
        public string Item { get; set; }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public ItemChoiceType1 ItemElementName { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public class FullPaymentSubmissionEmployeeEmployment
    {
        public FullPaymentSubmissionEmployeeEmploymentDirectorsNIC DirectorsNIC { get; set; }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DirectorsNICSpecified { get; set; }

        [System.Xml.Serialization.XmlElementAttribute(DataType="integer")]
        public string TaxWkOfApptOfDirector { get; set; }

        public FullPaymentSubmissionEmployeeEmploymentStarter Starter { get; set; }

        public string PayId { get; set; }

        public FullPaymentSubmissionEmployeeEmploymentPayIdChgd PayIdChgd { get; set; }

        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime LeavingDate { get; set; }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool LeavingDateSpecified { get; set; }

        public FullPaymentSubmissionEmployeeEmploymentFiguresToDate FiguresToDate { get; set; }

        public FullPaymentSubmissionEmployeeEmploymentPayment Payment { get; set; }

        [System.Xml.Serialization.XmlElementAttribute("NIlettersAndValues")]
        public FullPaymentSubmissionEmployeeEmploymentNIlettersAndValues[] NIlettersAndValues { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public class FullPaymentSubmissionEmployeeEmploymentStarter
    {
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime StartDate { get; set; }

        public FullPaymentSubmissionEmployeeEmploymentStarterStartDec StartDec { get; set; }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool StartDecSpecified { get; set; }

        public FullPaymentSubmission_YesType StudentLoan { get; set; }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool StudentLoanSpecified { get; set; }

        public FullPaymentSubmissionEmployeeEmploymentStarterSeconded Seconded { get; set; }

        public FullPaymentSubmissionEmployeeEmploymentStarterOccPension OccPension { get; set; }

        public FullPaymentSubmissionEmployeeEmploymentStarterStatePension StatePension { get; set; }
    }
}
