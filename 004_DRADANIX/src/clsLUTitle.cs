namespace DRADANIX
{
    /// <summary>
    /// One row of tblLUTitle; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsLUTitle
    {
        public int PKLUTitle { get; set; }
        public int SortOrder { get; set; }
        public string Title { get; set; }
        public bool Modifiable { get; set; }
        public int Gender { get; set; }
    }

    public class clsLUTitles : clsEntityCollection<clsLUTitle>
    {
    }
}
