'------------------------------------------------------------------------------
' Client proxy of the version responder web service (SOAP 1.1, document/literal),
' in the form of a generated Web Reference. The service address is the setting
' VersionResponder1718_qtacserver_VersionResponse_VersionResponse.
'------------------------------------------------------------------------------

Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols

Namespace qtacserver.VersionResponse

    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Web.Services.WebServiceBindingAttribute(Name:="VersionResponseSoap", [Namespace]:="http://tempuri.org/")> _
    Partial Public Class VersionResponse
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Public Sub New()
            MyBase.New()
            Me.Url = Global.VersionResponder1718.My.MySettings.Default.VersionResponder1718_qtacserver_VersionResponse_VersionResponse
        End Sub

        <SoapDocumentMethod("http://tempuri.org/CurrentVersion")> _
        Public Function CurrentVersion(ByVal strTaxYear As String) As String
            Return CType(Me.Invoke("CurrentVersion", New Object() {strTaxYear})(0), String)
        End Function

        <SoapDocumentMethod("http://tempuri.org/Filename")> _
        Public Function Filename(ByVal strTaxYear As String, ByVal strPINNumber As String, ByVal strComputerName As String) As String
            Return CType(Me.Invoke("Filename", New Object() {strTaxYear, strPINNumber, strComputerName})(0), String)
        End Function

        <SoapDocumentMethod("http://tempuri.org/FileSize")> _
        Public Function FileSize(ByVal strTaxYear As String) As Long
            Return CType(Me.Invoke("FileSize", New Object() {strTaxYear})(0), Long)
        End Function

        <SoapDocumentMethod("http://tempuri.org/BulletinPath")> _
        Public Function BulletinPath(ByVal strTaxYear As String) As String
            Return CType(Me.Invoke("BulletinPath", New Object() {strTaxYear})(0), String)
        End Function

        <SoapDocumentMethod("http://tempuri.org/BulletinNumber")> _
        Public Function BulletinNumber(ByVal strTaxYear As String) As String
            Return CType(Me.Invoke("BulletinNumber", New Object() {strTaxYear})(0), String)
        End Function

        <SoapDocumentMethod("http://tempuri.org/BulletinSubject")> _
        Public Function BulletinSubject(ByVal strTaxYear As String) As String
            Return CType(Me.Invoke("BulletinSubject", New Object() {strTaxYear})(0), String)
        End Function

        <SoapDocumentMethod("http://tempuri.org/LogDownload")> _
        Public Sub LogDownload(ByVal strTaxYear As String, ByVal strPINNumber As String, ByVal strProductCode As String)
            Me.Invoke("LogDownload", New Object() {strTaxYear, strPINNumber, strProductCode})
        End Sub

    End Class

End Namespace
