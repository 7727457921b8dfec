/*
 * Defines a typed DataSet for tblPortalTransaction, whose rows hold an auto-numbered integer key,
 * a nullable integer column and four nullable string columns. The constructor builds the schema,
 * and NewtblPortalTransactionRow gets a row from the DataTable base, which creates it through
 * NewRowFromBuilder. The indexer and Count read the base Rows collection. Every row property reads
 * or writes one cell by column name, and the non-key getters turn a DBNull cell into a
 * StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalTransaction : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPortalTransactionDataTable : global::System.Data.TypedTableBase<tblPortalTransactionRow> {
            
            /// <summary>
            /// Each property in tblPortalTransactionRow looks up a column by the exact name added
            /// here, so a mismatch makes that property throw ArgumentException.
            /// </summary>
            public tblPortalTransactionDataTable() {
                this.TableName = "tblPortalTransaction";
                global::System.Data.DataColumn columnlngPKPortalTransaction = this.Columns.Add("lngPKPortalTransaction", typeof(int));
                columnlngPKPortalTransaction.AutoIncrement = true;
                // With seed and step both -1, new rows get keys -1, -2, -3 in the order they are
                // created.
                columnlngPKPortalTransaction.AutoIncrementSeed = -1;
                columnlngPKPortalTransaction.AutoIncrementStep = -1;
                columnlngPKPortalTransaction.AllowDBNull = false;
                // The key column becomes unique, so Rows.Find(key) works and a repeated key throws
                // ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPortalTransaction };
                this.Columns.Add("lngFKUser", typeof(int));
                // The string columns are added without a MaxLength, so they accept text of any
                // length.
                this.Columns.Add("strURI", typeof(string));
                this.Columns.Add("strDataSent", typeof(string));
                this.Columns.Add("strDataReceived", typeof(string));
                this.Columns.Add("strToken", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Positions run from 0 to Count - 1; any other index throws IndexOutOfRangeException.
            /// </summary>
            public tblPortalTransactionRow this[int index] {
                get {
                    return ((tblPortalTransactionRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row comes back detached with its key filled in, and Count does not include it
            /// until Rows.Add.
            /// </summary>
            public tblPortalTransactionRow NewtblPortalTransactionRow() {
                return ((tblPortalTransactionRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPortalTransactionRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPortalTransactionRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPortalTransactionRow : global::System.Data.DataRow {
            
            /// <summary>
            /// The constructor is internal, so rows of this type are made only by the table through
            /// NewRowFromBuilder.
            /// </summary>
            internal tblPortalTransactionRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKPortalTransaction {
                get {
                    return ((int)(this["lngPKPortalTransaction"]));
                }
                set {
                    // Assigning a key that another row in the table already holds throws
                    // ConstraintException.
                    this["lngPKPortalTransaction"] = value;
                }
            }
            
            public int lngFKUser {
                get {
                    try {
                        return ((int)(this["lngFKUser"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKUser\' in table \'tblPortalTransaction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKUser"] = value;
                }
            }
            
            public string strURI {
                get {
                    try {
                        return ((string)(this["strURI"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // Casting DBNull.Value to string throws InvalidCastException just as an
                        // int cast does, so the string getters need the same wrapping.
                        throw new global::System.Data.StrongTypingException("The value for column \'strURI\' in table \'tblPortalTransaction\' is DBNull.", e);
                    }
                }
                set {
                    this["strURI"] = value;
                }
            }
            
            public string strDataSent {
                get {
                    try {
                        return ((string)(this["strDataSent"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // An empty cell surfaces here as a StrongTypingException, not as null.
                        // Test IsNull("strDataSent") first when the cell may be unset.
                        throw new global::System.Data.StrongTypingException("The value for column \'strDataSent\' in table \'tblPortalTransaction\' is DBNull.", e);
                    }
                }
                set {
                    this["strDataSent"] = value;
                }
            }
            
            public string strDataReceived {
                get {
                    try {
                        return ((string)(this["strDataReceived"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strDataReceived\' in table \'tblPortalTransaction\' is DBNull.", e);
                    }
                }
                set {
                    this["strDataReceived"] = value;
                }
            }
            
            public string strToken {
                get {
                    try {
                        return ((string)(this["strToken"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // The InvalidCastException from a DBNull cell becomes a
                        // StrongTypingException naming the column and table.
                        throw new global::System.Data.StrongTypingException("The value for column \'strToken\' in table \'tblPortalTransaction\' is DBNull.", e);
                    }
                }
                set {
                    this["strToken"] = value;
                }
            }
        }
    }
}
