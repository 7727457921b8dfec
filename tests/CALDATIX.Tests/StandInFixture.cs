/*
 * Names an xUnit collection whose test classes share one PayrollFixture.
 */
using StandIn;
using Xunit;

namespace CALDATIX.Tests
{
    [CollectionDefinition("stand-in")]
    public class StandInCollection : ICollectionFixture<PayrollFixture>
    {
    }
}
