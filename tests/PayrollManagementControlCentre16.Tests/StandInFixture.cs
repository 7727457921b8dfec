using StandIn;
using Xunit;

namespace PayrollManagementControlCentre1617.Tests
{
    [CollectionDefinition("stand-in")]
    public class StandInCollection : ICollectionFixture<PayrollFixture>
    {
    }
}
