namespace PastelMigration
{
    /// <summary>
    /// One company line of a Company.ini: the name as the file gives it and the folder that
    /// holds the company's data.
    /// </summary>
    internal class clsCompanyINIDetail
    {
        public string CompanyName { get; set; }

        public string CompanyDataLocation { get; set; }
    }
}
