/*
 * Declares the xUnit collection whose test classes share one PayrollFixture.
 */
using StandIn;
using Xunit;

namespace AutoEnrolmentControlCentre.Tests
{
    [CollectionDefinition("stand-in")]
    public class StandInCollection : ICollectionFixture<PayrollFixture>
    {
    }
}
