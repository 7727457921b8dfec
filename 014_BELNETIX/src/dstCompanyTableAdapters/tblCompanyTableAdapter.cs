/*
 * Builds, on first use, a SqlDataAdapter whose only command is an INSERT into dbo.tblCompany,
 * generated from the columns of the typed dstCompany.tblCompany table. The Adapter property calls
 * InitAdapter once. InitAdapter reads the connection string from clsConnection and walks the
 * table's columns to assemble the column list, the value list and one typed parameter per column.
 * GetSqlDbType chooses each parameter's SQL type from the column's .NET type.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX.dstCompanyTableAdapters {
    
    public partial class tblCompanyTableAdapter : global::System.ComponentModel.Component {
        
        private SqlDataAdapter _adapter;
        
        protected internal SqlDataAdapter Adapter {
            get {
                // The adapter is built lazily and kept in _adapter, so every later read returns
                // the same instance and the same command.
                if ((this._adapter == null)) {
                    this.InitAdapter();
                }
                return this._adapter;
            }
        }
        
        /// <summary>
        /// Insert fills the parameters by position, in the column order of dstCompany.tblCompany
        /// less the identity key, so the command is built from those columns, each value going to
        /// the column of the same name. The connection is the payroll database of clsConnection.
        /// </summary>
        private void InitAdapter() {
            string strConnectionString = "";
            string strColumns = "";
            string strValues = "";
            SqlCommand cmdInsert = new SqlCommand();
            
            new clsConnection().GetConnectionString(ref strConnectionString);
            foreach (DataColumn colCompany in new dstCompany.tblCompanyDataTable().Columns) {
                // The key column is left out of the statement; for columns lngPKCompany, A and B
                // the text becomes INSERT INTO [dbo].[tblCompany] ([A], [B]) VALUES (@A, @B).
                if (colCompany.ColumnName == "lngPKCompany") {
                    continue;
                }
                // A comma is put in front only once the list is non-empty, so neither list starts
                // with a separator.
                strColumns += (strColumns == "" ? "" : ", ") + "[" + colCompany.ColumnName + "]";
                strValues += (strValues == "" ? "" : ", ") + "@" + colCompany.ColumnName;
                // Each parameter gets a name and a type only, taken from the same column that
                // supplied its place in the lists.
                cmdInsert.Parameters.Add("@" + colCompany.ColumnName, GetSqlDbType(colCompany.DataType));
            }
            cmdInsert.CommandText = "INSERT INTO [dbo].[tblCompany] (" + strColumns + ") VALUES (" + strValues + ")";
            cmdInsert.CommandType = CommandType.Text;
            cmdInsert.Connection = new SqlConnection(strConnectionString);
            this._adapter = new SqlDataAdapter();
            this._adapter.InsertCommand = cmdInsert;
        }
        
        private static SqlDbType GetSqlDbType(Type vtypColumn) {
            if (vtypColumn == typeof(int)) {
                return SqlDbType.Int;
            }
            if (vtypColumn == typeof(bool)) {
                return SqlDbType.Bit;
            }
            if (vtypColumn == typeof(double)) {
                return SqlDbType.Float;
            }
            if (vtypColumn == typeof(DateTime)) {
                return SqlDbType.DateTime;
            }
            if (vtypColumn == typeof(byte[])) {
                return SqlDbType.VarBinary;
            }
            // Any type not matched above, string among them, falls through to NVarChar.
            return SqlDbType.NVarChar;
        }
    }
}
