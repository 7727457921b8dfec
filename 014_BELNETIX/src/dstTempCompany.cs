/*
 * Holds an in-memory table named tblTempCompany with a negative auto-numbered integer key and one
 * nullable string column, strCompanyName. The constructor builds the columns, and the protected
 * overrides tie the base DataTable to tblTempCompanyRow. That row class reads and writes both
 * columns through typed properties. Callers get a detached row from NewtblTempCompanyRow, fill it,
 * and add it to Rows.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstTempCompany : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblTempCompanyDataTable : global::System.Data.TypedTableBase<tblTempCompanyRow> {
            
            public tblTempCompanyDataTable() {
                this.TableName = "tblTempCompany";
                global::System.Data.DataColumn columnlngPKTempCompany = this.Columns.Add("lngPKTempCompany", typeof(int));
                columnlngPKTempCompany.AutoIncrement = true;
                // Seed -1 and step -1 give the first rows keys -1, -2, -3, so every generated key
                // is negative.
                columnlngPKTempCompany.AutoIncrementSeed = -1;
                columnlngPKTempCompany.AutoIncrementStep = -1;
                columnlngPKTempCompany.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKTempCompany };
                // strCompanyName keeps the default AllowDBNull of true, so it may be left unset.
                this.Columns.Add("strCompanyName", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Casting is valid because every row here comes from NewRowFromBuilder; an index
            /// outside 0 to Count-1 throws from Rows.
            /// </summary>
            public tblTempCompanyRow this[int index] {
                get {
                    return ((tblTempCompanyRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The new row is detached, already carries its generated key, and holds DBNull in
            /// strCompanyName.
            /// </summary>
            public tblTempCompanyRow NewtblTempCompanyRow() {
                return ((tblTempCompanyRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblTempCompanyRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblTempCompanyRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblTempCompanyRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so rows are made only through the table's builder and share its columns.
            /// </summary>
            internal tblTempCompanyRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKTempCompany {
                get {
                    return ((int)(this["lngPKTempCompany"]));
                }
                set {
                    this["lngPKTempCompany"] = value;
                }
            }
            
            public string strCompanyName {
                get {
                    try {
                        return ((string)(this["strCompanyName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // Reading an unset strCompanyName casts DBNull to string, which throws;
                        // the catch rethrows it as StrongTypingException naming the column and
                        // table.
                        throw new global::System.Data.StrongTypingException("The value for column \'strCompanyName\' in table \'tblTempCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strCompanyName"] = value;
                }
            }
        }
    }
}
