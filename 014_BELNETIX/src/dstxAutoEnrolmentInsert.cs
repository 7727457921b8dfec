/*
 * Keeps auto-enrolment insert rows in a typed table of two int columns, lngPKAutoEnrolHistory and
 * lngFKEmployee. NewRowFromBuilder builds every row the table makes, so both the indexer and
 * NewvwAutoEnrolmentInsertRow can cast to vwAutoEnrolmentInsertRow. The row properties read each
 * column by name, unbox it as int and report a DBNull as StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxAutoEnrolmentInsert : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwAutoEnrolmentInsertDataTable : global::System.Data.TypedTableBase<vwAutoEnrolmentInsertRow> {
            
            /// <summary>
            /// Both columns allow DBNull, so a new row holds DBNull in each until a value is
            /// assigned.
            /// </summary>
            public vwAutoEnrolmentInsertDataTable() {
                this.TableName = "vwAutoEnrolmentInsert";
                this.Columns.Add("lngPKAutoEnrolHistory", typeof(int));
                this.Columns.Add("lngFKEmployee", typeof(int));
            }
            
            /// <summary>
            /// Rows marked deleted stay in this count until AcceptChanges; an empty table gives 0.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Index 0 is the first row and Count - 1 is the last; any other index throws from
            /// Rows.
            /// </summary>
            public vwAutoEnrolmentInsertRow this[int index] {
                get {
                    return ((vwAutoEnrolmentInsertRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row is built for this table but is not added to Rows, so it is not in Count yet.
            /// </summary>
            public vwAutoEnrolmentInsertRow NewvwAutoEnrolmentInsertRow() {
                return ((vwAutoEnrolmentInsertRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Every row the table creates passes through here, which is what keeps the casts in
            /// the indexer and the factory method valid.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwAutoEnrolmentInsertRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwAutoEnrolmentInsertRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwAutoEnrolmentInsertRow : global::System.Data.DataRow {
            
            internal vwAutoEnrolmentInsertRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKAutoEnrolHistory {
                get {
                    try {
                        // A DBNull in lngPKAutoEnrolHistory fails the int cast; the catch rethrows
                        // it with the cast error kept as the inner exception.
                        return ((int)(this["lngPKAutoEnrolHistory"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKAutoEnrolHistory\' in table \'vwAutoEnrolmentInsert\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKAutoEnrolHistory"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        // lngFKEmployee reads the same way: it returns the int or throws
                        // StrongTypingException on DBNull.
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'vwAutoEnrolmentInsert\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
        }
    }
}
