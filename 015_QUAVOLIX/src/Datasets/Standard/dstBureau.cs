/*
 * Holds the typed table and row classes for bureau records: an auto-numbered int key and a name
 * string. The table constructor defines both columns, and DataTable calls NewRowFromBuilder so its
 * rows are tblBureauRow objects whose properties read and write the columns by name.
 */
namespace QUAVOLIX.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstBureau : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblBureauDataTable : global::System.Data.TypedTableBase<tblBureauRow> {
            
            public tblBureauDataTable() {
                this.TableName = "tblBureau";
                global::System.Data.DataColumn columnlngPKBureau = this.Columns.Add("lngPKBureau", typeof(int));
                columnlngPKBureau.AutoIncrement = true;
                // With seed -1 and step -1, the first three rows created in an instance get keys
                // -1, -2 and -3.
                columnlngPKBureau.AutoIncrementSeed = -1;
                columnlngPKBureau.AutoIncrementStep = -1;
                columnlngPKBureau.AllowDBNull = false;
                // The key is the primary key, so a repeated value throws ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKBureau };
                this.Columns.Add("strBureauName", typeof(string));
            }
            
            /// <summary>
            /// Rows.Count includes rows in the Deleted state until their changes are accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblBureauRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblBureauRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblBureauRow : global::System.Data.DataRow {
            
            internal tblBureauRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// A bare cast is enough here because the key column rejects DBNull and is filled when
            /// the row is created.
            /// </summary>
            public int lngPKBureau {
                get {
                    return ((int)(this["lngPKBureau"]));
                }
                set {
                    this["lngPKBureau"] = value;
                }
            }
            
            /// <summary>
            /// A DBNull name fails the string cast and surfaces as StrongTypingException. The
            /// setter writes the value to the column unchanged.
            /// </summary>
            public string strBureauName {
                get {
                    try {
                        return ((string)(this["strBureauName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strBureauName\' in table \'tblBureau\' is DBNull.", e);
                    }
                }
                set {
                    this["strBureauName"] = value;
                }
            }
        }
    }
}
