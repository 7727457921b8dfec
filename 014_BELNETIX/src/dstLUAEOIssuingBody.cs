/*
 * Defines a typed DataSet whose nested table holds rows of an integer key and one nullable string,
 * with a row class exposing both as typed properties. The table builds its schema in its
 * constructor, the base DataTable creates rows through the overridden factory, and the row
 * properties read and write the same named columns, so a column name changed in one place must be
 * changed in all of them.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstLUAEOIssuingBody : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblLUAEOIssuingBodyDataTable : global::System.Data.TypedTableBase<tblLUAEOIssuingBodyRow> {
            
            public tblLUAEOIssuingBodyDataTable() {
                this.TableName = "tblLUAEOIssuingBody";
                global::System.Data.DataColumn columnlngPKLUAEOIssuingBody = this.Columns.Add("lngPKLUAEOIssuingBody", typeof(int));
                // New rows get keys that count down from -1 (-1, -2, -3), so keys made in memory
                // cannot equal any positive key already held in the table.
                columnlngPKLUAEOIssuingBody.AutoIncrement = true;
                columnlngPKLUAEOIssuingBody.AutoIncrementSeed = -1;
                columnlngPKLUAEOIssuingBody.AutoIncrementStep = -1;
                columnlngPKLUAEOIssuingBody.AllowDBNull = false;
                // With nulls refused on the line above, the primary key makes every key present
                // and unique; adding a row whose key is already in the table throws a
                // ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKLUAEOIssuingBody };
                this.Columns.Add("strAEOIssuingBody", typeof(string));
            }
            
            public int Count {
                get {
                    // Counts every row in the collection, including rows marked deleted whose
                    // changes have not yet been accepted.
                    return this.Rows.Count;
                }
            }
            
            public tblLUAEOIssuingBodyRow this[int index] {
                get {
                    return ((tblLUAEOIssuingBodyRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row; it joins the table only when passed to Rows.Add.
            /// </summary>
            public tblLUAEOIssuingBodyRow NewtblLUAEOIssuingBodyRow() {
                return ((tblLUAEOIssuingBodyRow)(this.NewRow()));
            }
            
            /// <summary>
            /// DataTable.NewRow calls this factory, so the cast in the method above succeeds only
            /// because this returns the typed row.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblLUAEOIssuingBodyRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblLUAEOIssuingBodyRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblLUAEOIssuingBodyRow : global::System.Data.DataRow {
            
            internal tblLUAEOIssuingBodyRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKLUAEOIssuingBody {
                get {
                    return ((int)(this["lngPKLUAEOIssuingBody"]));
                }
                set {
                    this["lngPKLUAEOIssuingBody"] = value;
                }
            }
            
            public string strAEOIssuingBody {
                get {
                    try {
                        // A DBNull in the column fails the string cast with InvalidCastException,
                        // which is rethrown as a StrongTypingException carrying the original as
                        // inner exception; calling IsNull on the column first avoids it.
                        return ((string)(this["strAEOIssuingBody"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAEOIssuingBody\' in table \'tblLUAEOIssuingBody\' is DBNull.", e);
                    }
                }
                set {
                    this["strAEOIssuingBody"] = value;
                }
            }
        }
    }
}
