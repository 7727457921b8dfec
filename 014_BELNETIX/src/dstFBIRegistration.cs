/*
 * Defines the table tblFBIRegistration inside the dstFBIRegistration DataSet, with a typed row
 * class that exposes one key and two nullable int columns as properties. The constructor builds
 * the schema. The DataTable base class's NewRow calls NewRowFromBuilder, so every row it makes is
 * a tblFBIRegistrationRow, the type that the indexer and NewtblFBIRegistrationRow cast to. Each
 * nullable getter converts a DBNull into a StrongTypingException, so callers test IsNull before
 * reading.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstFBIRegistration : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblFBIRegistrationDataTable : global::System.Data.TypedTableBase<tblFBIRegistrationRow> {
            
            /// <summary>
            /// The key counts down from -1 by -1 (-1, -2, -3), refuses nulls and must be unique as
            /// the PrimaryKey. lngFKContact and lngFKLUSender keep the defaults, so a new row holds
            /// DBNull in both until they are set.
            /// </summary>
            public tblFBIRegistrationDataTable() {
                this.TableName = "tblFBIRegistration";
                global::System.Data.DataColumn columnlngPKFBIRegistration = this.Columns.Add("lngPKFBIRegistration", typeof(int));
                columnlngPKFBIRegistration.AutoIncrement = true;
                columnlngPKFBIRegistration.AutoIncrementSeed = -1;
                columnlngPKFBIRegistration.AutoIncrementStep = -1;
                columnlngPKFBIRegistration.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKFBIRegistration };
                this.Columns.Add("lngFKContact", typeof(int));
                this.Columns.Add("lngFKLUSender", typeof(int));
            }
            
            /// <summary>
            /// Rows marked deleted stay in Rows until AcceptChanges and are counted here.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// An index outside 0 to Count - 1 throws from Rows. The cast holds because
            /// NewRowFromBuilder builds every row.
            /// </summary>
            public tblFBIRegistrationRow this[int index] {
                get {
                    return ((tblFBIRegistrationRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Detached until Rows.Add; the key uniqueness check applies only after that.
            /// </summary>
            public tblFBIRegistrationRow NewtblFBIRegistrationRow() {
                return ((tblFBIRegistrationRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblFBIRegistrationRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblFBIRegistrationRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblFBIRegistrationRow : global::System.Data.DataRow {
            
            internal tblFBIRegistrationRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Needs no null handling, because the column rejects DBNull and auto-numbering fills
            /// it. Assigning a key another row already uses throws ConstraintException.
            /// </summary>
            public int lngPKFBIRegistration {
                get {
                    return ((int)(this["lngPKFBIRegistration"]));
                }
                set {
                    this["lngPKFBIRegistration"] = value;
                }
            }
            
            public int lngFKContact {
                get {
                    try {
                        // DBNull fails the int cast, and the InvalidCastException is wrapped in a
                        // StrongTypingException.
                        return ((int)(this["lngFKContact"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKContact\' in table \'tblFBIRegistration\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKContact"] = value;
                }
            }
            
            public int lngFKLUSender {
                get {
                    try {
                        // Same rule as lngFKContact: check IsNull("lngFKLUSender") before reading,
                        // or an unset value throws StrongTypingException.
                        return ((int)(this["lngFKLUSender"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUSender\' in table \'tblFBIRegistration\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUSender"] = value;
                }
            }
        }
    }
}
