/*
 * Caches tblReportMessage rows in a typed DataSet. Each row has an auto-numbered key and a string
 * column, strReportMessage, which may be empty. The table constructor builds those columns. Every
 * row the table creates is a tblReportMessageRow from NewRowFromBuilder, and the indexer and
 * factory rely on that when they cast. An empty strReportMessage raises StrongTypingException when
 * it is read.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstReportMessage : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblReportMessageDataTable : global::System.Data.TypedTableBase<tblReportMessageRow> {
            
            /// <summary>
            /// A seed and step of -1 give new rows the keys -1, -2, -3 and so on, counting
            /// downward.
            /// </summary>
            public tblReportMessageDataTable() {
                this.TableName = "tblReportMessage";
                global::System.Data.DataColumn columnlngPKReportMessage = this.Columns.Add("lngPKReportMessage", typeof(int));
                columnlngPKReportMessage.AutoIncrement = true;
                columnlngPKReportMessage.AutoIncrementSeed = -1;
                columnlngPKReportMessage.AutoIncrementStep = -1;
                columnlngPKReportMessage.AllowDBNull = false;
                // The primary key makes the column unique, so a repeated key is rejected with
                // ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKReportMessage };
                this.Columns.Add("strReportMessage", typeof(string));
            }
            
            /// <summary>
            /// This mirrors Rows.Count, so deleted rows that have not been accepted are still
            /// included.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Every row is a tblReportMessageRow, so the cast holds. An index outside 0 to Count-1
            /// throws.
            /// </summary>
            public tblReportMessageRow this[int index] {
                get {
                    return ((tblReportMessageRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row is detached until it is added to Rows.
            /// </summary>
            public tblReportMessageRow NewtblReportMessageRow() {
                return ((tblReportMessageRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base table calls this for each row it creates.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblReportMessageRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblReportMessageRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblReportMessageRow : global::System.Data.DataRow {
            
            /// <summary>
            /// The constructor is internal, so only the table creates rows.
            /// </summary>
            internal tblReportMessageRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// No guard is needed because the key column disallows DBNull.
            /// </summary>
            public int lngPKReportMessage {
                get {
                    return ((int)(this["lngPKReportMessage"]));
                }
                set {
                    this["lngPKReportMessage"] = value;
                }
            }
            
            /// <summary>
            /// DBNull fails the string cast with InvalidCastException, which is rethrown as
            /// StrongTypingException, so an empty message never comes back as null. Check
            /// IsNull("strReportMessage") first.
            /// </summary>
            public string strReportMessage {
                get {
                    try {
                        return ((string)(this["strReportMessage"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strReportMessage\' in table \'tblReportMessage\' is DBNull.", e);
                    }
                }
                set {
                    this["strReportMessage"] = value;
                }
            }
        }
    }
}
