using ADODB;

namespace DRADANIX
{
    public partial class clsImportExport
    {
        private const string mstr_MODULE_NAME = "clsImportExport";
        
        /// <summary>
        /// Starts false, so nothing is treated as exceeding until a later check sets this flag.
        /// </summary>
        private bool mblnSTGreaterThanPT = false;
        
        private clsQTACBL gobjDRADANIX = new clsQTACBL();
        
        /// <summary>
        /// Classic ADO connection to the payroll database, kept alongside the SqlClient one
        /// below.
        /// </summary>
        private Connection mcnnQGold;
        
        private System.Data.SqlClient.SqlConnection mcnnSQLQGold;
        
   
    
    }
}
