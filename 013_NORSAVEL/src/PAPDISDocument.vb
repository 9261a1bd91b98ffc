' Defines the object tree that XmlSerializer turns into a PAPDIS upload document. A PAPDISDocument
' holds one PensionProvider, which holds Employers. Each Employer has one PayrollPeriod listing
' Employees, and each Employee is built from Name, Identity, Contact, Pay, Assessment,
' Contribution and an optional exit block. XmlSerializer calls a public ShouldSerializeX method
' before writing member X and omits X when it returns False. These methods drop strings whose Len
' is 0, which covers both Nothing and empty, and drop the listed numbers when they are not
' positive. Members without such a method are always written, and reference members left as
' Nothing are omitted.
Imports System.Xml.Serialization

Public Class PAPDISDocument

   <XmlElement("PensionProvider")>
   Public PensionProvider As PensionProvider

   ''' <summary>
   ''' Builds a fixed document with one employer, one payroll period and one employee. EmailAddress,
   ''' EventDate, DeferralDate and strExit are never set, so those elements are omitted. The zero
   ''' AssessmentCode and EventCode are still written, since no method suppresses them.
   ''' </summary>
   Function setPAPDISTestParameters() As PAPDISDocument

      Dim objName As New Name With {.Title = "Mr", .Forename1 = "Test", .Forename2 = "Sample", .Surname = "Person"}
      Dim objIdentity As New Identity With {.EmployeeId = "5357", .BirthDate = "1985-11-11", .Gender = "M", .NationalInsuranceNumber = "QQ123456C", .EmploymentStartDate = "2014-01-01"}

      Dim objContact As New Contact
      Dim objPostalAddress As New PostalAddress With {.Address1 = "1 EXAMPLE COURT", .Address2 = "SAMPLE ROAD", .Address3 = "TESTVILLE", .Postcode = "ZZ1 1ZZ"}

      objContact.PostalAddress = objPostalAddress
      Dim objPay As New Pay With {.PensionableEarningsAmount = 1916.17}
      Dim objAssessment As New Assessment With {.AssessmentCode = 0, .EventCode = 0}
      ' Both percentage fields stay 0 and are written as 0, while the two additional voluntary
      ' fields stay 0 and are dropped by their ShouldSerialize methods.
      Dim objContribution As New Contribution With {.EmployerContributionsAmount = 57.5, .EmployeeContributionsAmount = 57.5, .SalarySacrificeIndicator = False}
      Dim objEmployee As New Employee With {.Name = objName, .Identity = objIdentity, .Contact = objContact, .Pay = objPay, .Assessment = objAssessment, .Contribution = objContribution}

      Dim objEmployees As New List(Of Employee)
      objEmployees.Add(objEmployee)

      ' TaxPeriod 2 is positive, so ShouldSerializeTaxPeriod keeps it; at 0 the element would be
      ' left out. Dates are strings and go out exactly as typed.
      Dim objPayrollPeriod As New PayrollPeriod With {.PayPeriodStartDate = "2015-05-01", .PayPeriodEndDate = "2015-05-31" _
                                                      , .ContributionDeductionDate = "2015-05-31", .FrequencyCode = "M1", .TaxPeriod = 2 _
                                                      , .Employees = objEmployees}
      Dim objEmployer As New Employer With {.EmployerId = "164", .Group = "163", .PayrollPeriod = objPayrollPeriod}

      Dim objEmployers As New List(Of Employer)
      objEmployers.Add(objEmployer)
      Dim vobjPensionProvider As New PensionProvider With {.PensionProviderId = "GENLIFE", .Employers = objEmployers}

      Dim vobjPapdisDocument As New PAPDISDocument()
      vobjPapdisDocument.PensionProvider = vobjPensionProvider

      Return vobjPapdisDocument

   End Function

End Class

Public Class PensionProvider

   <XmlElement("PensionProviderId")>
   Public PensionProviderId As String
   ''' <summary>
   ''' With no XmlElement attribute the list is written as an Employers wrapper element holding one
   ''' child per item, named by the item type.
   ''' </summary>
   Public Employers As List(Of Employer)

   Public Function ShouldSerializePensionProviderId() As Boolean
      If Len(PensionProviderId) > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

End Class

''' <summary>
''' XmlType sets the name each item gets inside the Employers wrapper; Serializable plays no part in
''' XmlSerializer output.
''' </summary>
<Serializable()>
<XmlType(TypeName:="Employer")>
Public Class Employer

   <XmlElement("EmployerId")>
   Public EmployerId As String
   <XmlElement("Group")>
   Public Group As String
   <XmlElement("PayrollPeriod")>
   Public PayrollPeriod As PayrollPeriod

   Public Function ShouldSerializeEmployerId() As Boolean
      If Len(EmployerId) > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

   Public Function ShouldSerializeGroup() As Boolean
      If Len(Group) > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

   Public Function ShouldSerialiseEmployer() As Boolean
      Return True
   End Function

End Class

Public Class PayrollPeriod

   ''' <summary>
   ''' Without an attribute the field is still written, under its own name, as XmlSerializer does
   ''' for public fields by default.
   ''' </summary>
   Public PayPeriodStartDate As String
   <XmlElement("PayPeriodEndDate")>
   Public PayPeriodEndDate As String
   <XmlElement("ContributionDeductionDate")>
   Public ContributionDeductionDate As String
   <XmlElement("FrequencyCode")>
   Public FrequencyCode As String
   <XmlElement("TaxPeriod")>
   Public TaxPeriod As Integer
   Public Employees As List(Of Employee)

   Public Function ShouldSerializePayPeriodStartDate() As Boolean
      If Len(PayPeriodStartDate) > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

   Public Function ShouldSerializePayPeriodEndDate() As Boolean
      If Len(PayPeriodEndDate) > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

   Public Function ShouldSerializeContributionDeductionDate() As Boolean
      If Len(ContributionDeductionDate) > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

   Public Function ShouldSerializeFrequencyCode() As Boolean
      If Len(FrequencyCode) > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

   ''' <summary>
   ''' TaxPeriod is an Integer and can't be Nothing, so 0 and negative values both count as absent.
   ''' </summary>
   Public Function ShouldSerializeTaxPeriod() As Boolean
      If TaxPeriod > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

End Class

''' <summary>
''' XmlRoot takes effect only when an Employee is serialized as the document root; inside the
''' Employees list the item name comes from the type.
''' </summary>
<XmlRoot(ElementName:="Employee")>
Public Class Employee

   <XmlElement("Name")>
   Public Name As Name
   <XmlElement("Identity")>
   Public Identity As Identity
   <XmlElement("Contact")>
   Public Contact As Contact
   <XmlElement("Pay")>
   Public Pay As Pay
   <XmlElement("Assessment")>
   Public Assessment As Assessment
   <XmlElement("Contribution")>
   Public Contribution As Contribution
   ''' <summary>
   ''' The field and its class are named strExit, but XmlElement makes the element Exit;
   ''' submitPapdisXml also rewrites any leftover strExit text to Exit.
   ''' </summary>
   <XmlElement("Exit")>
   Public strExit As strExit

End Class

''' <summary>
''' Each member is omitted when empty, so an instance with all four empty still serializes as an
''' empty Exit element, while a Nothing strExit produces none.
''' </summary>
Public Class strExit

   <XmlElement("AEOptOutReference")>
   Public AEOptOutReference As String
   <XmlElement("AEOptOutDate")>
   Public AEOptOutDate As String
   <XmlElement("ExitDate")>
   Public ExitDate As String
   <XmlElement("ExitReasonCode")>
   Public ExitReasonCode As String

   Public Function ShouldSerializeAEOptOutReference() As Boolean
      If Len(AEOptOutReference) > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

   Public Function ShouldSerializeAEOptOutDate() As Boolean
      If Len(AEOptOutDate) > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

   Public Function ShouldSerializeExitDate() As Boolean
      If Len(ExitDate) > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

   Public Function ShouldSerializeExitReasonCode() As Boolean
      If Len(ExitReasonCode) > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

End Class

Public Class Name

   <XmlElement("Title")>
   Public Title As String
   <XmlElement("Forename1")>
   Public Forename1 As String
   <XmlElement("Forename2")>
   Public Forename2 As String
   <XmlElement("Surname")>
   Public Surname As String

   Public Function ShouldSerializeTitle() As Boolean
      If Len(Title) > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

   Public Function ShouldSerializeForename1() As Boolean
      If Len(Forename1) > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

   Public Function ShouldSerializeForename2() As Boolean
      If Len(Forename2) > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

   Public Function ShouldSerializeSurname() As Boolean
      If Len(Surname) > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

End Class

''' <summary>
''' All five checks use Len, so a value of a single space counts as present and is written.
''' </summary>
Public Class Identity

   <XmlElement("EmployeeId")>
   Public EmployeeId As String
   <XmlElement("BirthDate")>
   Public BirthDate As String
   <XmlElement("Gender")>
   Public Gender As String
   <XmlElement("NationalInsuranceNumber")>
   Public NationalInsuranceNumber As String
   <XmlElement("EmploymentStartDate")>
   Public EmploymentStartDate As String

   Public Function ShouldSerializeEmployeeId() As Boolean
      If Len(EmployeeId) > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

   Public Function ShouldSerializeBirthDate() As Boolean
      If Len(BirthDate) > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

   Public Function ShouldSerializeGender() As Boolean
      If Len(Gender) > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

   Public Function ShouldSerializeNationalInsuranceNumber() As Boolean
      If Len(NationalInsuranceNumber) > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

   Public Function ShouldSerializeEmploymentStartDate() As Boolean
      If Len(EmploymentStartDate) > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

End Class

Public Class Contact

   ''' <summary>
   ''' PostalAddress has no ShouldSerialize method; it is written whenever it is set and omitted
   ''' when Nothing.
   ''' </summary>
   Public PostalAddress As PostalAddress
   <XmlElement("EmailAddress")>
   Public EmailAddress As String

   Public Function ShouldSerializeEmailAddress() As Boolean
      If Len(EmailAddress) > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

End Class

Public Class PostalAddress

   <XmlElement("Address1")>
   Public Address1 As String
   <XmlElement("Address2")>
   Public Address2 As String
   <XmlElement("Address3")>
   Public Address3 As String
   <XmlElement("Postcode")>
   Public Postcode As String

   Public Function ShouldSerializeAddress1() As Boolean
      If Len(Address1) > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

   Public Function ShouldSerializeAddress2() As Boolean
      If Len(Address2) > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

   Public Function ShouldSerializeAddress3() As Boolean
      If Len(Address3) > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

   Public Function ShouldSerializePostcode() As Boolean
      If Len(Postcode) > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

End Class

''' <summary>
''' Always written, 0 included. XmlSerializer formats Double in invariant culture, so 1916.17 goes
''' out as 1916.17 whatever the machine locale.
''' </summary>
Public Class Pay

   <XmlElement("PensionableEarningsAmount")>
   Public PensionableEarningsAmount As Double

End Class

Public Class Assessment

   <XmlElement("AssessmentCode")>
   Public AssessmentCode As Integer
   <XmlElement("EventCode")>
   Public EventCode As Integer
   <XmlElement("EventDate")>
   Public EventDate As String
   <XmlElement("DeferralDate")>
   Public DeferralDate As String

   Public Function ShouldSerializeEventDate() As Boolean
      If Len(EventDate) > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

   Public Function ShouldSerializeDeferralDate() As Boolean
      If Len(DeferralDate) > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

End Class

''' <summary>
''' Only the two additional voluntary fields are conditional. The employer and employee amounts and
''' percents and SalarySacrificeIndicator are always written, the Boolean as true or false.
''' </summary>
Public Class Contribution

   <XmlElement("EmployerContributionsAmount")>
   Public EmployerContributionsAmount As Double
   <XmlElement("EmployerContributionsPercent")>
   Public EmployerContributionsPercent As Double
   <XmlElement("EmployeeContributionsAmount")>
   Public EmployeeContributionsAmount As Double
   <XmlElement("EmployeeContributionsPercent")>
   Public EmployeeContributionsPercent As Double
   <XmlElement("AdditionalVoluntaryContributionsAmount")>
   Public AdditionalVoluntaryContributionsAmount As Double
   <XmlElement("AdditionalVoluntaryContributionsPercent")>
   Public AdditionalVoluntaryContributionsPercent As Double
   <XmlElement("SalarySacrificeIndicator")>
   Public SalarySacrificeIndicator As Boolean

   ''' <summary>
   ''' Values above 0 are written; 0 and negative values are left out.
   ''' </summary>
   Public Function ShouldSerializeAdditionalVoluntaryContributionsAmount() As Boolean
      If AdditionalVoluntaryContributionsAmount > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

   Public Function ShouldSerializeAdditionalVoluntaryContributionsPercent() As Boolean
      If AdditionalVoluntaryContributionsPercent > 0 Then
         Return True
      Else
         Return False
      End If
   End Function

End Class
