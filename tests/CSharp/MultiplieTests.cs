/*
 * Calls the Multiplie web service directly and through BeginMultiplie/EndMultiplie, including a
 * negative product.
 */
using System;
using Xunit;

public class MultiplieTests
{
	[Fact]
	public void LeServiceMultiplieEnDirectEtEnDiffere()
	{
		SmartDeviceApplication1.multiweb.Service1 service = new SmartDeviceApplication1.multiweb.Service1();
		service.Url = "http://localhost:8080/Service1.asmx";
		Assert.Equal(-42, service.Multiplie(6, -7));
		IAsyncResult appel = service.BeginMultiplie(8, 9, null, null);
		Assert.Equal(72, service.EndMultiplie(appel));
	}
}
