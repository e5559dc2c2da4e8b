using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.ServiceModel;
using DataDrivenSL.NorthwindDataWCF;
using Xunit;

public class CustomerServicesTests {
    
    /// <summary>An address prefix on a loopback port where nothing listens.</summary>
    static string FreeAddress() {
        // Port 0 makes the OS pick an unused port, and stopping the listener frees it again.
        var probe = new TcpListener(IPAddress.Loopback, 0);
        probe.Start();
        var port = ((IPEndPoint)probe.LocalEndpoint).Port;
        probe.Stop();
        return "http://127.0.0.1:" + port + "/DataDrivenSL/";
    }
    
    static ICustomerServices Channel(string prefix) {
        // The channel opens on its first call.
        return new ChannelFactory<ICustomerServices>(new BasicHttpBinding(), prefix + "CustomerServices.svc").CreateChannel();
    }
    
    [Fact]
    public void ListGetAndSaveCustomers() {
        var address = FreeAddress();
        new NorthwindStandIn.StandInServer().Start(address);
        var service = Channel(address);
        
        // Calling End right after Begin blocks until the reply arrives, so each pair acts as a
        // synchronous call.
        var list = service.EndGetCustomers(service.BeginGetCustomers(null, null));
        Assert.Equal(new[] { "ALFKI", "ANATR", "AROUT", "GREAL" }, list.Select(c => c.CustomerID));
        Assert.Equal("OR", list[3].Region);
        Assert.Null(list[0].Region);
        
        var first = service.EndGetCustomer(service.BeginGetCustomer(null, null));
        Assert.Equal("Alfreds Futterkiste", first.CompanyName);
        
        first.City = "Hamburg";
        Assert.True(service.EndUpdate(service.BeginUpdate(first, null, null)));
        // Fetching again shows the change was kept by the server, not just in the local object.
        Assert.Equal("Hamburg", service.EndGetCustomer(service.BeginGetCustomer(null, null)).City);
        first.CustomerID = "NONE";
        Assert.False(service.EndUpdate(service.BeginUpdate(first, null, null)));
    }
    
    [Fact]
    public void EndMethodThrowsWhenNothingListens() {
        var service = Channel(FreeAddress());
        // ThrowsAny also accepts subclasses such as EndpointNotFoundException.
        Assert.ThrowsAny<CommunicationException>(() => service.EndGetCustomers(service.BeginGetCustomers(null, null)));
    }
}
