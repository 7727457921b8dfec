/*
 * Holds the typed table and row classes for activity-detail records in an ADO.NET DataSet. The
 * table constructor builds the schema in code: an auto-numbered int key, two int link columns,
 * three DateTime columns and an int progress code. DataTable calls NewRowFromBuilder whenever it
 * creates a row, so rows made through the table are tblActivityDetailRow objects. Their properties
 * read and write the same columns by name and turn a DBNull read into StrongTypingException.
 */
namespace QUAVOLIX.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstActivityDetail : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblActivityDetailDataTable : global::System.Data.TypedTableBase<tblActivityDetailRow> {
            
            /// <summary>
            /// Builds the schema once per table instance. Each column name given here must match
            /// the string the row properties index by, because naming a column the table lacks
            /// makes the row indexer throw ArgumentException.
            /// </summary>
            public tblActivityDetailDataTable() {
                this.TableName = "tblActivityDetail";
                global::System.Data.DataColumn columnlngPKActivityDetail = this.Columns.Add("lngPKActivityDetail", typeof(int));
                columnlngPKActivityDetail.AutoIncrement = true;
                // With seed -1 and step -1, rows created through this table get keys -1, -2, -3
                // and so on in creation order. New rows carry negative keys until some other value
                // is assigned.
                columnlngPKActivityDetail.AutoIncrementSeed = -1;
                columnlngPKActivityDetail.AutoIncrementStep = -1;
                columnlngPKActivityDetail.AllowDBNull = false;
                // Making the key column the primary key adds a unique constraint. Adding a row, or
                // setting a key, that repeats an existing value throws ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKActivityDetail };
                // These columns keep the default AllowDBNull of true, so they can hold DBNull. The
                // row getters for them throw on that value rather than returning a default.
                this.Columns.Add("lngFKActivity", typeof(int));
                this.Columns.Add("lngFKAssignedTo", typeof(int));
                this.Columns.Add("dtmCreated", typeof(global::System.DateTime));
                this.Columns.Add("dtmEnd", typeof(global::System.DateTime));
                this.Columns.Add("dtmStart", typeof(global::System.DateTime));
                this.Columns.Add("lngenmProgress", typeof(int));
            }
            
            /// <summary>
            /// Returns Rows.Count, which still counts rows marked Deleted until AcceptChanges
            /// removes them. With three loaded rows and one deleted, it returns 3.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// DataTable calls this when it creates a row, for example through NewRow, so the row
            /// it hands back can be cast to tblActivityDetailRow.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblActivityDetailRow(builder);
            }
            
            /// <summary>
            /// DataTable uses this type when it builds arrays of its rows, such as the result of
            /// Select, so those arrays hold tblActivityDetailRow.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblActivityDetailRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblActivityDetailRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so code outside the assembly cannot build rows directly. Rows come from
            /// the table, which supplies the builder.
            /// </summary>
            internal tblActivityDetailRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// The getter casts directly with no DBNull handling. It relies on the column being
            /// non-null and filled from the auto-increment counter when the row is created.
            /// </summary>
            public int lngPKActivityDetail {
                get {
                    return ((int)(this["lngPKActivityDetail"]));
                }
                set {
                    this["lngPKActivityDetail"] = value;
                }
            }
            
            /// <summary>
            /// A DBNull value makes the int cast throw InvalidCastException. That is rethrown as
            /// StrongTypingException naming the column and table, with the original kept as the
            /// inner exception.
            /// </summary>
            public int lngFKActivity {
                get {
                    try {
                        return ((int)(this["lngFKActivity"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKActivity\' in table \'tblActivityDetail\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKActivity"] = value;
                }
            }
            
            public int lngFKAssignedTo {
                get {
                    try {
                        return ((int)(this["lngFKAssignedTo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKAssignedTo\' in table \'tblActivityDetail\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKAssignedTo"] = value;
                }
            }
            
            /// <summary>
            /// The DateTime setter takes a non-nullable value, so it cannot store DBNull and cannot
            /// clear a stored date.
            /// </summary>
            public global::System.DateTime dtmCreated {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmCreated"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmCreated\' in table \'tblActivityDetail\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmCreated"] = value;
                }
            }
            
            public global::System.DateTime dtmEnd {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmEnd"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmEnd\' in table \'tblActivityDetail\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmEnd"] = value;
                }
            }
            
            public global::System.DateTime dtmStart {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmStart"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmStart\' in table \'tblActivityDetail\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmStart"] = value;
                }
            }
            
            public int lngenmProgress {
                get {
                    try {
                        return ((int)(this["lngenmProgress"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmProgress\' in table \'tblActivityDetail\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmProgress"] = value;
                }
            }
        }
    }
}
