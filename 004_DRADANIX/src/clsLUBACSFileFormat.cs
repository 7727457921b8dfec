namespace DRADANIX
{
    /// <summary>
    /// One row of tblLUBACSFileFormat; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsLUBACSFileFormat
    {
        public int PKLUBACSFileFormat { get; set; }
        public string BACSFileFormat { get; set; }
    }

    public class clsLUBACSFileFormats : clsEntityCollection<clsLUBACSFileFormat>
    {
    }
}
