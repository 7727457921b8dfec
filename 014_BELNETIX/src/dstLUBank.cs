/*
 * Keeps a typed DataSet with one table of rows holding an integer key and a nullable name string.
 * The constructor defines the columns, the base DataTable makes each row via the overridden
 * factory, and the typed row properties access the columns by name.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstLUBank : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblLUBankDataTable : global::System.Data.TypedTableBase<tblLUBankRow> {
            
            public tblLUBankDataTable() {
                this.TableName = "tblLUBank";
                global::System.Data.DataColumn columnlngPKLUBank = this.Columns.Add("lngPKLUBank", typeof(int));
                // Generated keys are -1, -2, -3 and onward, never clashing with positive keys
                // already in the table.
                columnlngPKLUBank.AutoIncrement = true;
                columnlngPKLUBank.AutoIncrementSeed = -1;
                columnlngPKLUBank.AutoIncrementStep = -1;
                columnlngPKLUBank.AllowDBNull = false;
                // Together with AllowDBNull false, this makes every key present and unique;
                // duplicates raise a ConstraintException on add.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKLUBank };
                this.Columns.Add("strBankName", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblLUBankRow this[int index] {
                get {
                    return ((tblLUBankRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Yields a detached row; set strBankName, then call Rows.Add to place it in the table.
            /// </summary>
            public tblLUBankRow NewtblLUBankRow() {
                return ((tblLUBankRow)(this.NewRow()));
            }
            
            /// <summary>
            /// This override is what makes NewRow return the typed row the caller casts to.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblLUBankRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblLUBankRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblLUBankRow : global::System.Data.DataRow {
            
            internal tblLUBankRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKLUBank {
                get {
                    // No DBNull guard here, since the key column rejects nulls.
                    return ((int)(this["lngPKLUBank"]));
                }
                set {
                    this["lngPKLUBank"] = value;
                }
            }
            
            public string strBankName {
                get {
                    try {
                        // A DBNull value makes this cast throw; the catch rewraps it as a
                        // StrongTypingException, so test with IsNull beforehand when a name may be
                        // missing.
                        return ((string)(this["strBankName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strBankName\' in table \'tblLUBank\' is DBNull.", e);
                    }
                }
                set {
                    this["strBankName"] = value;
                }
            }
        }
    }
}
