/*
 * Defines a typed table that pairs accounts with companies, and the row class for its three
 * integer columns. The constructor creates the schema, with an auto-numbered key and two link
 * columns that accept DBNull. Rows are produced through NewRowFromBuilder, and each property reads
 * or writes its column by name. The only uniqueness rule is on the key, so duplicate account and
 * company pairs are accepted.
 */
namespace QUAVOLIX.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstAccountCompany : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblAccountCompanyDataTable : global::System.Data.TypedTableBase<tblAccountCompanyRow> {
            
            public tblAccountCompanyDataTable() {
                this.TableName = "tblAccountCompany";
                global::System.Data.DataColumn columnlngPKAccountCompany = this.Columns.Add("lngPKAccountCompany", typeof(int));
                columnlngPKAccountCompany.AutoIncrement = true;
                // Counting down from -1 gives each locally added row a distinct negative key: the
                // first row gets -1, the second -2.
                columnlngPKAccountCompany.AutoIncrementSeed = -1;
                columnlngPKAccountCompany.AutoIncrementStep = -1;
                columnlngPKAccountCompany.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKAccountCompany };
                this.Columns.Add("lngFKAccount", typeof(int));
                this.Columns.Add("lngFKCompany", typeof(int));
            }
            
            /// <summary>
            /// Rows awaiting deletion still count, because Rows.Count covers every row state.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Every row the table creates, for instance by NewRow, goes through here and comes
            /// back as a tblAccountCompanyRow.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblAccountCompanyRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblAccountCompanyRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblAccountCompanyRow : global::System.Data.DataRow {
            
            internal tblAccountCompanyRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKAccountCompany {
                get {
                    // The unboxing cast needs the stored object to be an int, which the key
                    // column's type and its ban on DBNull ensure.
                    return ((int)(this["lngPKAccountCompany"]));
                }
                set {
                    this["lngPKAccountCompany"] = value;
                }
            }
            
            public int lngFKAccount {
                get {
                    // Reading a row whose lngFKAccount was never set unboxes DBNull, raises
                    // InvalidCastException, and is rethrown as StrongTypingException naming this
                    // column.
                    try {
                        return ((int)(this["lngFKAccount"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKAccount\' in table \'tblAccountCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKAccount"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblAccountCompany\' is DBNull.", e);
                    }
                }
                // The column lookup is by name, so renaming the column in the constructor without
                // renaming it here makes this setter throw ArgumentException.
                set {
                    this["lngFKCompany"] = value;
                }
            }
        }
    }
}
