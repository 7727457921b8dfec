namespace DraleRix
{
    public class clsEnums
    {
        /// <summary>
        /// The HKLM SOFTWARE\TALMEVIK Environment value that selects the web API's address (see
        /// clsWeb.GetAPIURI).
        /// </summary>
        public enum Environment
        {
            Local = 0,
            Test = 1,
            Stage = 2,
            Prod = 3
        }
    }
}
