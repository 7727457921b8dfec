/*
 * Holds connections, tax-year text and integer identifiers for the partial class, and its
 * constructor creates a clsQTACBL instance and sets a default tax year.
 */
namespace DRADANIX
{
    public partial class clsImportFromTempCompany
    {
        private const string mstr_MODULE_NAME = "clsImportFromTempCompany";
        private clsQTACBL gobjDRADANIX;
        private ADODB.Connection mcnnQGold;
        private System.Data.SqlClient.SqlConnection mcnnSQLQGold;
        private bool mblnNewCompanyCreated;
        private string mstrTaxYear;
        private string mstrCurrentTaxYears;
        private int mlngTaxYear;
        private int mlngFKUser;
        private int mlngPKLUTaxYear;
        private int mlngFKCurrentSection;
        private clsCompany mobjCompany;

        public clsImportFromTempCompany()
        {
            gobjDRADANIX = new clsQTACBL();
            // The short code "1516" and the span "2015-2016" name the same tax year, so changing
            // one needs the matching change to the other.
            mstrTaxYear = "1516";
            mstrCurrentTaxYears = "2015-2016";
        }
    }
}
