// The enums of the 2017-18 FPS classes in this folder: the 2016-17 set's (Functions/FPS1617/10.00_FPS1718.cs)
// under the 17-18 namespace, with the car fuel type and the week/month number choice.
namespace BRASAVEL.Functions.FPS1718
{
    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public enum FullPaymentSubmissionCompressedPartType
    {

        /// <remarks/>
        zip,

        /// <remarks/>
        gzip,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public enum FullPaymentSubmissionEmployeeEmployeeDetailsGender
    {

        /// <remarks/>
        M,

        /// <remarks/>
        F,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public enum FullPaymentSubmissionEmployeeEmploymentDirectorsNIC
    {

        /// <remarks/>
        AN,

        /// <remarks/>
        AL,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public enum FullPaymentSubmissionEmployeeEmploymentNIlettersAndValuesNIletter
    {

        /// <remarks/>
        A,

        /// <remarks/>
        B,

        /// <remarks/>
        C,

        /// <remarks/>
        G,

        /// <remarks/>
        H,

        /// <remarks/>
        J,

        /// <remarks/>
        M,

        /// <remarks/>
        P,

        /// <remarks/>
        Q,

        /// <remarks/>
        R,

        /// <remarks/>
        T,

        /// <remarks/>
        W,

        /// <remarks/>
        X,

        /// <remarks/>
        Y,

        /// <remarks/>
        Z,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public enum FullPaymentSubmissionEmployeeEmploymentPaymentHoursWorked
    {

        /// <remarks/>
        A,

        /// <remarks/>
        B,

        /// <remarks/>
        C,

        /// <remarks/>
        D,

        /// <remarks/>
        E,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public enum FullPaymentSubmissionEmployeeEmploymentPaymentLateReason
    {

        /// <remarks/>
        A,

        /// <remarks/>
        B,

        /// <remarks/>
        C,

        /// <remarks/>
        D,

        /// <remarks/>
        E,

        /// <remarks/>
        F,

        /// <remarks/>
        G,

        /// <remarks/>
        H,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public enum FullPaymentSubmissionEmployeeEmploymentPaymentPayFreq
    {

        /// <remarks/>
        W1,

        /// <remarks/>
        W2,

        /// <remarks/>
        W4,

        /// <remarks/>
        M1,

        /// <remarks/>
        M3,

        /// <remarks/>
        M6,

        /// <remarks/>
        MA,

        /// <remarks/>
        IO,

        /// <remarks/>
        IR,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public enum FullPaymentSubmissionEmployeeEmploymentPaymentTaxCodeTaxRegime
    {

        /// <remarks/>
        S,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public enum FullPaymentSubmissionEmployeeEmploymentPaymentTrivialCommutationPaymentType
    {

        /// <remarks/>
        A,

        /// <remarks/>
        B,

        /// <remarks/>
        C,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public enum FullPaymentSubmissionEmployeeEmploymentStarterStartDec
    {

        /// <remarks/>
        A,

        /// <remarks/>
        B,

        /// <remarks/>
        C,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public enum FullPaymentSubmission_WorkHomeType
    {

        /// <remarks/>
        home,

        /// <remarks/>
        work,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public enum FullPaymentSubmission_YesNoType
    {

        /// <remarks/>
        no,

        /// <remarks/>
        yes,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public enum FullPaymentSubmission_YesType
    {

        /// <remarks/>
        yes,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public enum IRheaderDefaultCurrency
    {

        /// <remarks/>
        GBP,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public enum IRheaderIRmarkType
    {

        /// <remarks/>
        SAonly,

        /// <remarks/>
        generic,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public enum IRheaderSender
    {

        /// <remarks/>
        Individual,

        /// <remarks/>
        Company,

        /// <remarks/>
        Agent,

        /// <remarks/>
        Bureau,

        /// <remarks/>
        Partnership,

        /// <remarks/>
        Trust,

        /// <remarks/>
        Employer,

        /// <remarks/>
        Government,

        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("Acting in Capacity")]
        ActinginCapacity,

        /// <remarks/>
        Other,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1", IncludeInSchema = false)]
    public enum ItemChoiceType
    {

        /// <remarks/>
        COTAXRef,

        /// <remarks/>
        SAUTR,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1", IncludeInSchema = false)]
    public enum ItemChoiceType1
    {

        /// <remarks/>
        ForeignCountry,

        /// <remarks/>
        UKPostcode,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1", IncludeInSchema = false)]
    public enum ItemChoiceType2
    {

        /// <remarks/>
        InOutUK,

        /// <remarks/>
        Stay183DaysOrMore,

        /// <remarks/>
        StayLessThan183Days,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public enum FullPaymentSubmissionEmployeeEmploymentPaymentCarFuel
    {
        A,
        D,
        E,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1", IncludeInSchema=false)]
    public enum ItemChoiceType3
    {
        MonthNo,
        WeekNo,
    }
}
