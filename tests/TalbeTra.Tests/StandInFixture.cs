using StandIn;
using Xunit;

namespace TalbeTra.Tests
{
    [CollectionDefinition("stand-in")]
    public class StandInCollection : ICollectionFixture<PayrollFixture>
    {
    }
}
