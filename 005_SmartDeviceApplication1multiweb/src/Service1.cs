/*
 * Client proxy for a remote SOAP multiply operation, offered as a blocking call and as a Begin/End
 * asynchronous pair; each path sends both ints in parameter order and casts the first returned
 * result to int.
 */
namespace SmartDeviceApplication1.multiweb {
  using System.Diagnostics;
  using System.Web.Services;
  using System.ComponentModel;
  using System.Web.Services.Protocols;
  using System;
  using System.Xml.Serialization;

  #pragma warning disable 1591

  [System.Web.Services.WebServiceBindingAttribute(Name="Service1Soap", Namespace="http://192.168.1.1/WebService1/Service1")]
  [System.Diagnostics.DebuggerStepThroughAttribute()]
  [System.ComponentModel.DesignerCategoryAttribute("code")]
  public class Service1 : System.Web.Services.Protocols.SoapHttpClientProtocol {
    
    public Service1() {
      // Every new instance targets this endpoint unless Url is reassigned before calling.
      this.Url = "http://192.168.1.1/Webservice1/Service1.asmx";
    }
    
    [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://192.168.1.1/WebService1/Service1/Multiplie", RequestNamespace="http://192.168.1.1/WebService1/Service1", ResponseNamespace="http://192.168.1.1/WebService1/Service1", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
    public int Multiplie(int a, int b) {
      object[] results = this.Invoke("Multiplie", new object[] {
                  a,
                  b});
      // The single return value sits at index 0; the cast throws if it is not a boxed int.
      return ((int)(results[0]));
    }
    
    public System.IAsyncResult BeginMultiplie(int a, int b, System.AsyncCallback callback, object asyncState) {
      return this.BeginInvoke("Multiplie", new object[] {
                  a,
                  b}, callback, asyncState);
    }
    
    /// <summary>
    /// Pass the IAsyncResult from BeginMultiplie; waits for the response if it has not arrived yet.
    /// </summary>
    public int EndMultiplie(System.IAsyncResult asyncResult) {
      object[] results = this.EndInvoke(asyncResult);
      return ((int)(results[0]));
    }
  }
}

#pragma warning restore 1591
