/*
 * Writes one tblPortalPayNI row back to SQL Server by its key. Update pairs the first 58 entries
 * of its value array with the names in mstrCOLUMNS to build the SET clause and its parameters. It
 * takes the entry right after them as the key in the WHERE clause, then opens a connection for a
 * single ExecuteNonQuery call and closes it in a finally block.
 */
namespace IxneRex.Datasets.Multitables.dstxPortalPayTableAdapters {
    using System;
    using System.Data;
    using System.Data.SqlClient;
    
    
    /// <summary>
    ///The rest of the TableAdapter of dstxPortalPay's tblPortalPayNI whose generated piece is
    ///tblPortalPayNITableAdapter.Designer.cs: the update that piece hands its values on to. The values
    ///are the 58 columns' new values, the row's original key, the columns' original values and the key;
    ///the row whose key is the original key is given the new values.
    ///</summary>
    public partial class tblPortalPayNITableAdapter : global::System.ComponentModel.Component {
        
        /// <summary>
        /// The order of these names fixes what each position in Update's value array means: entry 0
        /// goes to lngWFKPortalPay, entry 57 to lngWFKPortalRegistration, and entry 58 is read as
        /// the key, so reordering or inserting a name shifts every later value.
        /// </summary>
        private static readonly string[] mstrCOLUMNS = new string[] {
            "lngWFKPortalPay",
            "lngFKPay",
            "strNICode",
            "dblNIErRefund",
            "dblBFNIEarnings",
            "dblBFNIGrs",
            "dblBFUP2LELEarn",
            "dblBFLEL2ETEarn",
            "dblBFLEL2EeTEarn",
            "dblBFEeT2ErTEarn",
            "dblBFErT2UELEarn",
            "dblBFET2UELEarn",
            "dblBFAboveUELEarn",
            "dblBFNIEE",
            "dblBFNIER",
            "dblBFNITotal",
            "dblBFNIEeRebate",
            "dblBFNIErRebate",
            "dblBFCOutEarn",
            "dblBFCOutContributions",
            "dblNIEarnings",
            "dblNIGrs",
            "dblUP2LELEarn",
            "dblLEL2ETEarn",
            "dblLEL2EeTEarn",
            "dblEeT2ErTEarn",
            "dblErT2UELEarn",
            "dblET2UELEarn",
            "dblAboveUELEarn",
            "dblNIEE",
            "dblNIER",
            "dblNITotal",
            "dblNIEeRebate",
            "dblNIErRebate",
            "dblNIHolAmt",
            "dblCOutEarn",
            "dblCOutContributions",
            "dblNIEeRefund",
            "strNIRefundNICode",
            "dblBFNIEeRefund",
            "dblBFNIErRefund",
            "dblBFET2UAP",
            "dblBFUAP2UEL",
            "dblET2UAP",
            "dblUAP2UEL",
            "dblLELToSecTEarn",
            "dblSecTToPriTEarn",
            "dblPriTToUAPEarn",
            "dblBFLELToSecTEarn",
            "dblBFSecTToPriTEarn",
            "dblBFPriTToUAPEarn",
            "dblLELToPriTEarn",
            "dblPriTToSecTEarn",
            "dblSecTToUAPEarn",
            "dblBFLELToPriTEarn",
            "dblBFPritToSecTEarn",
            "dblBFSecTToUAPEarn",
            "lngWFKPortalRegistration"};
        
        /// <summary>
        /// Returns the affected-row count from ExecuteNonQuery, so 0 means no row had the key; the
        /// array needs at least 59 entries or indexing throws, and entries past index 58 are not
        /// read.
        /// </summary>
        public virtual int Update(params object[] vobjValues) {
            // Starts as an empty string because it is passed by ref below, and C# requires a ref
            // argument to be definitely assigned.
            string strConnectionString = "";
            string strSet = "";
            int intRows = 0;
            
            new clsConnection().GetConnectionString(ref strConnectionString);
            SqlConnection cnn = new SqlConnection(strConnectionString);
            SqlCommand cmd = new SqlCommand();
            for (int intColumn = 0; intColumn < mstrCOLUMNS.Length; intColumn++) {
                // For the first two columns this yields "lngWFKPortalPay = @lngWFKPortalPay,
                // lngFKPay = @lngFKPay"; only the fixed names enter the SQL text, and every value
                // travels as a parameter.
                strSet += (intColumn == 0 ? "" : ", ") + mstrCOLUMNS[intColumn] + " = @" + mstrCOLUMNS[intColumn];
                // A null entry is sent as DBNull.Value, so the column is set to SQL NULL.
                cmd.Parameters.AddWithValue("@" + mstrCOLUMNS[intColumn], vobjValues[intColumn] ?? DBNull.Value);
            }
            // Index 58, one past the last column name, supplies the key matched in the WHERE
            // clause.
            cmd.Parameters.AddWithValue("@Original_lngWPKPortalPayNI", vobjValues[mstrCOLUMNS.Length]);
            cmd.CommandText = "UPDATE [dbo].[tblPortalPayNI] SET " + strSet + " WHERE lngWPKPortalPayNI = @Original_lngWPKPortalPayNI";
            cmd.Connection = cnn;
            cnn.Open();
            try {
                intRows = cmd.ExecuteNonQuery();
            }
            finally {
                // Closes the connection even when ExecuteNonQuery throws, and the exception still
                // reaches the caller.
                cnn.Close();
            }
            return intRows;
        }
    }
}
