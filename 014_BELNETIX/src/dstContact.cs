/*
 * Defines an in-memory contact table, together with a typed row class that reads and writes both
 * of its columns: a key the table generates itself and one nullable integer column. The
 * constructor sets up the schema, and the builder override makes every row a tblContactRow, so the
 * indexer and the factory can cast safely. Reading lngFKLUTitle while it holds DBNull throws
 * StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstContact : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblContactDataTable : global::System.Data.TypedTableBase<tblContactRow> {
            
            public tblContactDataTable() {
                this.TableName = "tblContact";
                global::System.Data.DataColumn columnlngPKContact = this.Columns.Add("lngPKContact", typeof(int));
                columnlngPKContact.AutoIncrement = true;
                columnlngPKContact.AutoIncrementSeed = -1;
                // A negative seed and step give new rows the keys -1, -2 and so on, which keeps
                // them apart from keys of zero or above.
                columnlngPKContact.AutoIncrementStep = -1;
                columnlngPKContact.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKContact };
                // No default value is set, so this column starts as DBNull in every new row.
                this.Columns.Add("lngFKLUTitle", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblContactRow this[int index] {
                get {
                    return ((tblContactRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The returned row is detached and is not counted until it is added to Rows.
            /// </summary>
            public tblContactRow NewtblContactRow() {
                return ((tblContactRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblContactRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblContactRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblContactRow : global::System.Data.DataRow {
            
            internal tblContactRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKContact {
                get {
                    return ((int)(this["lngPKContact"]));
                }
                set {
                    this["lngPKContact"] = value;
                }
            }
            
            /// <summary>
            /// An unset value fails the unboxing to int; the catch rethrows it as
            /// StrongTypingException with the column named.
            /// </summary>
            public int lngFKLUTitle {
                get {
                    try {
                        return ((int)(this["lngFKLUTitle"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUTitle\' in table \'tblContact\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUTitle"] = value;
                }
            }
        }
    }
}
