/*
 * Holds the typed table and row classes for records that pair an activity id with a company id
 * under their own auto-numbered key. The table constructor defines the three int columns. The row
 * properties read those columns by the same names and map a DBNull read to StrongTypingException.
 */
namespace QUAVOLIX.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstCompanyActivity : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblCompanyActivityDataTable : global::System.Data.TypedTableBase<tblCompanyActivityRow> {
            
            public tblCompanyActivityDataTable() {
                this.TableName = "tblCompanyActivity";
                // The key column is non-null, numbered downward from -1 (-1, -2, -3 and so on),
                // and set as the primary key, so a duplicate is rejected with ConstraintException.
                global::System.Data.DataColumn columnlngPKCompanyActivity = this.Columns.Add("lngPKCompanyActivity", typeof(int));
                columnlngPKCompanyActivity.AutoIncrement = true;
                columnlngPKCompanyActivity.AutoIncrementSeed = -1;
                columnlngPKCompanyActivity.AutoIncrementStep = -1;
                columnlngPKCompanyActivity.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKCompanyActivity };
                // The two link columns get no uniqueness rule here, so the table accepts several
                // rows with the same activity and company pair. Both columns allow DBNull.
                this.Columns.Add("lngFKActivity", typeof(int));
                this.Columns.Add("lngFKCompany", typeof(int));
            }
            
            /// <summary>
            /// Counts every row in Rows, including Deleted ones until AcceptChanges.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Lets NewRow and the other row-creating paths of DataTable produce
            /// tblCompanyActivityRow instances.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblCompanyActivityRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblCompanyActivityRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblCompanyActivityRow : global::System.Data.DataRow {
            
            internal tblCompanyActivityRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// No try/catch is needed: the key column cannot hold DBNull and is filled when the row
            /// is created, so the cast is expected to succeed.
            /// </summary>
            public int lngPKCompanyActivity {
                get {
                    return ((int)(this["lngPKCompanyActivity"]));
                }
                set {
                    this["lngPKCompanyActivity"] = value;
                }
            }
            
            /// <summary>
            /// If the column holds DBNull, the int cast throws InvalidCastException. That is
            /// rethrown as StrongTypingException with the column and table in the message.
            /// </summary>
            public int lngFKActivity {
                get {
                    try {
                        return ((int)(this["lngFKActivity"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKActivity\' in table \'tblCompanyActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKActivity"] = value;
                }
            }
            
            /// <summary>
            /// Only int values can be written through this setter, so the property cannot reset the
            /// column to DBNull.
            /// </summary>
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblCompanyActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
        }
    }
}
