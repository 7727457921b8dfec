/*
 * Defines an in-memory table of link rows, each holding an integer key plus the integer columns
 * lngFKCredential and lngFKPensionFund. The table constructor builds the whole schema up front.
 * The table's NewRow then calls NewRowFromBuilder, which yields the typed row class, whose
 * properties read and write the columns by name. Reading a reference property on a row where that
 * column holds DBNull throws StrongTypingException, so callers must know a value is set before
 * reading it.
 */
namespace QUAVOLIX.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPensionFundtoCredential : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPensionFundtoCredentialDataTable : global::System.Data.TypedTableBase<tblPensionFundtoCredentialRow> {
            
            /// <summary>
            /// The schema is built here, so every instance has the key and both reference columns
            /// before the first row is added.
            /// </summary>
            public tblPensionFundtoCredentialDataTable() {
                this.TableName = "tblPensionFundtoCredential";
                global::System.Data.DataColumn columnlngPKPensionFundtoCredential = this.Columns.Add("lngPKPensionFundtoCredential", typeof(int));
                columnlngPKPensionFundtoCredential.AutoIncrement = true;
                // A seed and step of -1 make keys for rows created in memory count downward: the
                // first new row gets -1, the second -2, and so on.
                columnlngPKPensionFundtoCredential.AutoIncrementSeed = -1;
                columnlngPKPensionFundtoCredential.AutoIncrementStep = -1;
                columnlngPKPensionFundtoCredential.AllowDBNull = false;
                // Setting the key as primary key also makes it unique, so adding a second row with
                // an existing key value throws a constraint error.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPensionFundtoCredential };
                // Both reference columns allow DBNull and have no default value, so a freshly
                // created row holds DBNull in each until it is assigned.
                this.Columns.Add("lngFKCredential", typeof(int));
                this.Columns.Add("lngFKPensionFund", typeof(int));
            }
            
            /// <summary>
            /// Returns the size of Rows, which still counts rows marked Deleted until their changes
            /// are accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPensionFundtoCredentialRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPensionFundtoCredentialRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPensionFundtoCredentialRow : global::System.Data.DataRow {
            
            internal tblPensionFundtoCredentialRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKPensionFundtoCredential {
                get {
                    return ((int)(this["lngPKPensionFundtoCredential"]));
                }
                set {
                    this["lngPKPensionFundtoCredential"] = value;
                }
            }
            
            public int lngFKCredential {
                get {
                    try {
                        return ((int)(this["lngFKCredential"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // An int cast of DBNull raises InvalidCastException; it is rethrown as
                        // StrongTypingException, with the original failure kept as the inner
                        // exception.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCredential\' in table \'tblPensionFundtoCredential\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCredential"] = value;
                }
            }
            
            public int lngFKPensionFund {
                get {
                    try {
                        return ((int)(this["lngFKPensionFund"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPensionFund\' in table \'tblPensionFundtoCredential\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPensionFund"] = value;
                }
            }
        }
    }
}
