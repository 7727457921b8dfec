/*
 * Defines an in-memory customer table, together with a typed row class over its columns: a key the
 * table generates itself, a nullable company key, and nullable code and name strings. The
 * constructor lays out the schema, and NewRowFromBuilder makes every row a tblCustomerRow, which
 * the indexer and NewtblCustomerRow rely on when they cast. Any nullable property read while its
 * column holds DBNull throws StrongTypingException, so callers must know which values are set.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstCustomer : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblCustomerDataTable : global::System.Data.TypedTableBase<tblCustomerRow> {
            
            public tblCustomerDataTable() {
                this.TableName = "tblCustomer";
                global::System.Data.DataColumn columnlngPKCustomer = this.Columns.Add("lngPKCustomer", typeof(int));
                columnlngPKCustomer.AutoIncrement = true;
                columnlngPKCustomer.AutoIncrementSeed = -1;
                // Keys generated here run -1, -2, -3, so rows created locally never get a zero or
                // positive key on their own.
                columnlngPKCustomer.AutoIncrementStep = -1;
                columnlngPKCustomer.AllowDBNull = false;
                // Only the generated key is unique. Two rows with the same strCustomerCode, or the
                // same name, are accepted, because no constraint is placed on those columns.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKCustomer };
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("strCustomerCode", typeof(string));
                // Neither string column has a length limit, and both start as DBNull in a new row.
                this.Columns.Add("strCustomerName", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The cast holds because this table builds only tblCustomerRow rows; an out-of-range
            /// index throws from Rows.
            /// </summary>
            public tblCustomerRow this[int index] {
                get {
                    return ((tblCustomerRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The new row is detached; it gets its generated key now, but it is counted only after
            /// Rows.Add.
            /// </summary>
            public tblCustomerRow NewtblCustomerRow() {
                return ((tblCustomerRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base table calls this for every row it makes, which keeps all rows of this table
            /// typed.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblCustomerRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblCustomerRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblCustomerRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Rows come only from the table's builder, so each one is bound to this schema.
            /// </summary>
            internal tblCustomerRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKCustomer {
                get {
                    return ((int)(this["lngPKCustomer"]));
                }
                set {
                    this["lngPKCustomer"] = value;
                }
            }
            
            /// <summary>
            /// Reading this while it is DBNull throws StrongTypingException. No check here ties the
            /// value to an existing company row.
            /// </summary>
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblCustomer\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public string strCustomerCode {
                get {
                    try {
                        // DBNull cannot be cast to string, so an unset code throws from here
                        // rather than returning null.
                        return ((string)(this["strCustomerCode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCustomerCode\' in table \'tblCustomer\' is DBNull.", e);
                    }
                }
                set {
                    this["strCustomerCode"] = value;
                }
            }
            
            /// <summary>
            /// Follows the same DBNull rule as strCustomerCode: an unset name raises
            /// StrongTypingException naming tblCustomer.
            /// </summary>
            public string strCustomerName {
                get {
                    try {
                        return ((string)(this["strCustomerName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCustomerName\' in table \'tblCustomer\' is DBNull.", e);
                    }
                }
                set {
                    this["strCustomerName"] = value;
                }
            }
        }
    }
}
