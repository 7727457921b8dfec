/*
 * Defines a typed DataSet with one table of three long columns and the row class for that table.
 * The table builds its columns in its constructor and overrides the row factory, so each row it
 * creates is the typed row, and the casts in its indexer and new-row method hold. Row properties
 * read and write by column name and turn a failed cast on DBNull into StrongTypingException.
 */
namespace IxneRex.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalUserToEmployee : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPortalUserToEmployeeDataTable : global::System.Data.TypedTableBase<tblPortalUserToEmployeeRow> {
            
            /// <summary>
            /// The columns get no default value, so a new row holds DBNull in all three until each
            /// one is set.
            /// </summary>
            public tblPortalUserToEmployeeDataTable() {
                this.TableName = "tblPortalUserToEmployee";
                this.Columns.Add("lngWPKPortalUserToEmployee", typeof(long));
                this.Columns.Add("lngWFKPortalUser", typeof(long));
                this.Columns.Add("lngWFKPortalEmployee", typeof(long));
            }
            
            /// <summary>
            /// Counts every entry in Rows, which still includes rows marked Deleted until the
            /// changes are accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// An index outside 0 to Count - 1 makes Rows throw.
            /// </summary>
            public tblPortalUserToEmployeeRow this[int index] {
                get {
                    return ((tblPortalUserToEmployeeRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The new row is detached: it has the table's columns but is not in Rows until it is
            /// added.
            /// </summary>
            public tblPortalUserToEmployeeRow NewtblPortalUserToEmployeeRow() {
                return ((tblPortalUserToEmployeeRow)(this.NewRow()));
            }
            
            /// <summary>
            /// DataTable.NewRow calls this override, which gives the table typed rows instead of
            /// plain DataRow objects.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPortalUserToEmployeeRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPortalUserToEmployeeRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPortalUserToEmployeeRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so rows come from the table's factory, which supplies the builder.
            /// </summary>
            internal tblPortalUserToEmployeeRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public long lngWPKPortalUserToEmployee {
                get {
                    try {
                        // Unboxing DBNull to long throws InvalidCastException, which the catch
                        // wraps in StrongTypingException, so a fresh row fails here until the
                        // column is set.
                        return ((long)(this["lngWPKPortalUserToEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKPortalUserToEmployee\' in table \'tblPortalUserToEmployee\' is DBNull.", e);
                    }
                }
                set {
                    // Setting a column on an Unchanged row that is already in the table marks the
                    // row Modified.
                    this["lngWPKPortalUserToEmployee"] = value;
                }
            }
            
            public long lngWFKPortalUser {
                get {
                    try {
                        return ((long)(this["lngWFKPortalUser"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalUser\' in table \'tblPortalUserToEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalUser"] = value;
                }
            }
            
            public long lngWFKPortalEmployee {
                get {
                    try {
                        return ((long)(this["lngWFKPortalEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalEmployee\' in table \'tblPortalUserToEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalEmployee"] = value;
                }
            }
        }
    }
}
