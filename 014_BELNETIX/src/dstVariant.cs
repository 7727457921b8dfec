/*
 * Holds tblVariant rows in memory. Each row has a negative auto-increment int key and one int
 * column, lngVariantType, which may be DBNull. The constructor defines both columns and the
 * primary key. NewRowFromBuilder ensures each row is a tblVariantRow, so the indexer and
 * NewtblVariantRow can cast base rows to it.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstVariant : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblVariantDataTable : global::System.Data.TypedTableBase<tblVariantRow> {
            
            public tblVariantDataTable() {
                this.TableName = "tblVariant";
                global::System.Data.DataColumn columnlngPKVariant = this.Columns.Add("lngPKVariant", typeof(int));
                columnlngPKVariant.AutoIncrement = true;
                // With seed and step of -1, rows created here get keys -1, -2, -3 in turn. These
                // keys stay negative, apart from any zero or positive key loaded into the table.
                columnlngPKVariant.AutoIncrementSeed = -1;
                columnlngPKVariant.AutoIncrementStep = -1;
                columnlngPKVariant.AllowDBNull = false;
                // The primary key enforces unique lngPKVariant values, so a duplicate on Rows.Add
                // throws ConstraintException. It also supports Rows.Find by key.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKVariant };
                this.Columns.Add("lngVariantType", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblVariantRow this[int index] {
                get {
                    return ((tblVariantRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row with lngVariantType still DBNull. Until it is passed to
            /// Rows.Add, Count and the indexer do not include it.
            /// </summary>
            public tblVariantRow NewtblVariantRow() {
                return ((tblVariantRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base table calls this for each row it creates, new or loaded, which makes every
            /// row in the table a tblVariantRow.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblVariantRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblVariantRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblVariantRow : global::System.Data.DataRow {
            
            internal tblVariantRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// No DBNull guard is needed because the key column refuses DBNull and auto-increments.
            /// </summary>
            public int lngPKVariant {
                get {
                    return ((int)(this["lngPKVariant"]));
                }
                set {
                    this["lngPKVariant"] = value;
                }
            }
            
            /// <summary>
            /// An unset lngVariantType is DBNull, so the int cast fails and the getter throws
            /// StrongTypingException wrapping the InvalidCastException.
            /// </summary>
            public int lngVariantType {
                get {
                    try {
                        return ((int)(this["lngVariantType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngVariantType\' in table \'tblVariant\' is DBNull.", e);
                    }
                }
                set {
                    this["lngVariantType"] = value;
                }
            }
        }
    }
}
