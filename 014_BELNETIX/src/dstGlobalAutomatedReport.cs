namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstGlobalAutomatedReport : global::System.Data.DataSet {
    }
}
