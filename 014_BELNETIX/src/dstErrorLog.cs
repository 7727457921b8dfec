/*
 * Defines the table tblErrorLog inside the dstErrorLog DataSet, with a typed row class holding an
 * int key and a string message. The constructor builds the schema, and NewRowFromBuilder makes
 * every row from the base class's NewRow a tblErrorLogRow, so the indexer and NewtblErrorLogRow
 * cast without failing. Reading a message that was never set raises a StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstErrorLog : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblErrorLogDataTable : global::System.Data.TypedTableBase<tblErrorLogRow> {
            
            /// <summary>
            /// The key auto-numbers -1, -2, -3 as rows are created, rejects nulls and must be
            /// unique under PrimaryKey. strErrorMessage is nullable and has no length limit set.
            /// </summary>
            public tblErrorLogDataTable() {
                this.TableName = "tblErrorLog";
                global::System.Data.DataColumn columnlngPKErrorLog = this.Columns.Add("lngPKErrorLog", typeof(int));
                columnlngPKErrorLog.AutoIncrement = true;
                columnlngPKErrorLog.AutoIncrementSeed = -1;
                columnlngPKErrorLog.AutoIncrementStep = -1;
                columnlngPKErrorLog.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKErrorLog };
                this.Columns.Add("strErrorMessage", typeof(string));
            }
            
            /// <summary>
            /// Includes rows marked deleted, which stay in Rows until AcceptChanges.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblErrorLogRow this[int index] {
                get {
                    return ((tblErrorLogRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row; it joins the table only through Rows.Add.
            /// </summary>
            public tblErrorLogRow NewtblErrorLogRow() {
                return ((tblErrorLogRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblErrorLogRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblErrorLogRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblErrorLogRow : global::System.Data.DataRow {
            
            internal tblErrorLogRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKErrorLog {
                get {
                    return ((int)(this["lngPKErrorLog"]));
                }
                set {
                    this["lngPKErrorLog"] = value;
                }
            }
            
            public string strErrorMessage {
                get {
                    try {
                        // An empty string is returned as is, but a DBNull field fails the string
                        // cast and surfaces as a StrongTypingException. Test with
                        // IsNull("strErrorMessage") first.
                        return ((string)(this["strErrorMessage"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strErrorMessage\' in table \'tblErrorLog\' is DBNull.", e);
                    }
                }
                set {
                    this["strErrorMessage"] = value;
                }
            }
        }
    }
}
