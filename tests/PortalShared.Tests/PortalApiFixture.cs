using System;
using StandIn;
using Xunit;

namespace PortalShared.Tests
{
    /// <summary>
    /// Starts, once for the run, the SQL stand-in with a portal database and the portal Web API
    /// stand-in on it, with the portal users that the tests sign in as.
    /// </summary>
    public sealed class PortalApiFixture : IDisposable
    {
        private readonly StandInServer mobjSqlServer = new StandInServer("portal");
        private readonly PortalApiServer mobjPortalApi;

        public PortalApiFixture()
        {
            mobjPortalApi = new PortalApiServer(mobjSqlServer, "portal");
            foreach (string strUser in new[] { "ann", "bob", "cat" })
            {
                mobjPortalApi.AddUser(strUser + "@example.com", strUser + "-secret", strUser, "Tester");
            }
        }

        public void Dispose()
        {
            mobjPortalApi.Dispose();
            mobjSqlServer.Dispose();
        }
    }

    [CollectionDefinition("portal")]
    public class PortalApiCollection : ICollectionFixture<PortalApiFixture>
    {
    }
}
