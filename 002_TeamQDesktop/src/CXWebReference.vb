'------------------------------------------------------------------------------
' Web reference proxy of the CX server's SOAP service (CXIf). One operation,
' CXProcessXML, carries an XML command and returns the XML reply. The file is
' compiled into TeamQDesktop and, linked, into TeamQReports, so its namespace is
' CXWebReference below each program's root namespace.
'------------------------------------------------------------------------------

Option Strict Off
Option Explicit On

Namespace CXWebReference

    <System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Web.Services.WebServiceBindingAttribute(Name:="IWebServiceCXIfbinding", [Namespace]:="http://www.avstgroup.com/CXIf")>
    Partial Public Class CXIf
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' The default Url is the program's application setting named after this web reference,
        ''' &lt;RootNamespace&gt;_CXWebReference_CXIf (TeamQDesktop_CXWebReference_CXIf in
        ''' TeamQDesktop, TeamQReports_CXWebReference_CXIf in TeamQReports).
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.Url = CStr(My.Settings(GetType(CXIf).FullName.Replace(".", "_")))
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.avstgroup.com/CXIf/CXProcessXML",
            RequestNamespace:="http://www.avstgroup.com/CXIf", ResponseNamespace:="http://www.avstgroup.com/CXIf",
            Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function CXProcessXML(ByVal XMLIn As System.Xml.XmlElement) As System.Xml.XmlElement
            Dim results() As Object = Me.Invoke("CXProcessXML", New Object() {XMLIn})
            Return CType(results(0), System.Xml.XmlElement)
        End Function
    End Class

End Namespace
