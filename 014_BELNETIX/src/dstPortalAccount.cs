/*
 * Defines a typed DataSet for tblPortalAccount, with an auto-numbered integer key plus two
 * nullable integer columns. The constructor builds the schema and key. NewtblPortalAccountRow gets
 * a row from the base DataTable, which builds it through the NewRowFromBuilder override. The row's
 * properties cast each named cell to int and turn a DBNull failure into a StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalAccount : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPortalAccountDataTable : global::System.Data.TypedTableBase<tblPortalAccountRow> {
            
            /// <summary>
            /// The column names set here are the ones the row properties look up by string.
            /// Renaming a column on only one side makes that property throw ArgumentException.
            /// </summary>
            public tblPortalAccountDataTable() {
                this.TableName = "tblPortalAccount";
                global::System.Data.DataColumn columnlngPKPortalAccount = this.Columns.Add("lngPKPortalAccount", typeof(int));
                columnlngPKPortalAccount.AutoIncrement = true;
                // Generated keys start at -1 and fall by 1 for each new row.
                columnlngPKPortalAccount.AutoIncrementSeed = -1;
                columnlngPKPortalAccount.AutoIncrementStep = -1;
                // This also follows from the primary key below, which forbids DBNull in key
                // columns.
                columnlngPKPortalAccount.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPortalAccount };
                this.Columns.Add("lngFKAEContact", typeof(int));
                this.Columns.Add("lngFKCredential", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Reading past the last row throws IndexOutOfRangeException. The cast holds because
            /// NewRowFromBuilder builds every row as a tblPortalAccountRow.
            /// </summary>
            public tblPortalAccountRow this[int index] {
                get {
                    return ((tblPortalAccountRow)(this.Rows[index]));
                }
            }
            
            public tblPortalAccountRow NewtblPortalAccountRow() {
                return ((tblPortalAccountRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPortalAccountRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPortalAccountRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPortalAccountRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Only the table creates rows, through the DataRowBuilder it passes to
            /// NewRowFromBuilder.
            /// </summary>
            internal tblPortalAccountRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKPortalAccount {
                get {
                    return ((int)(this["lngPKPortalAccount"]));
                }
                set {
                    // Setting a value that another row in the table already has throws
                    // ConstraintException.
                    this["lngPKPortalAccount"] = value;
                }
            }
            
            public int lngFKAEContact {
                get {
                    try {
                        return ((int)(this["lngFKAEContact"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKAEContact\' in table \'tblPortalAccount\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKAEContact"] = value;
                }
            }
            
            public int lngFKCredential {
                get {
                    try {
                        return ((int)(this["lngFKCredential"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // A DBNull in this cell makes the cast throw. The StrongTypingException
                        // carries the original InvalidCastException as its inner exception.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCredential\' in table \'tblPortalAccount\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCredential"] = value;
                }
            }
        }
    }
}
