/*
 * Holds the typed table and row classes for credential records: an auto-numbered int key and two
 * string columns, strUsername and strPassword. The constructor builds that schema,
 * NewRowFromBuilder makes the table create tblCredentialRow objects, and the row properties read
 * and write the columns by name, with a DBNull read becoming StrongTypingException.
 */
namespace QUAVOLIX.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstCredential : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblCredentialDataTable : global::System.Data.TypedTableBase<tblCredentialRow> {
            
            public tblCredentialDataTable() {
                this.TableName = "tblCredential";
                global::System.Data.DataColumn columnlngPKCredential = this.Columns.Add("lngPKCredential", typeof(int));
                columnlngPKCredential.AutoIncrement = true;
                columnlngPKCredential.AutoIncrementSeed = -1;
                // With step -1 after seed -1, the first row created gets key -1 and the second
                // gets -2.
                columnlngPKCredential.AutoIncrementStep = -1;
                columnlngPKCredential.AllowDBNull = false;
                // The key is the only constrained column, so a duplicate key throws
                // ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKCredential };
                this.Columns.Add("strPassword", typeof(string));
                this.Columns.Add("strUsername", typeof(string));
            }
            
            /// <summary>
            /// Includes Deleted rows until changes are accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblCredentialRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblCredentialRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblCredentialRow : global::System.Data.DataRow {
            
            internal tblCredentialRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// A direct cast, relying on the non-null, auto-filled key.
            /// </summary>
            public int lngPKCredential {
                get {
                    return ((int)(this["lngPKCredential"]));
                }
                set {
                    this["lngPKCredential"] = value;
                }
            }
            
            /// <summary>
            /// The getter returns the column's string exactly as stored, and the setter writes the
            /// given string with no change made in this class. A DBNull value surfaces as
            /// StrongTypingException.
            /// </summary>
            public string strPassword {
                get {
                    try {
                        return ((string)(this["strPassword"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPassword\' in table \'tblCredential\' is DBNull.", e);
                    }
                }
                set {
                    this["strPassword"] = value;
                }
            }
            
            /// <summary>
            /// No uniqueness constraint is set on this column, so two rows may share a username.
            /// </summary>
            public string strUsername {
                get {
                    try {
                        return ((string)(this["strUsername"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strUsername\' in table \'tblCredential\' is DBNull.", e);
                    }
                }
                set {
                    this["strUsername"] = value;
                }
            }
        }
    }
}
