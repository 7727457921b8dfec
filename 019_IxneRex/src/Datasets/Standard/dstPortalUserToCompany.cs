/*
 * Defines a typed table whose rows each pair a user key with a company key, along with the row's
 * own key. The constructor adds the three long columns, and the row properties unbox them by name.
 * The overridden factory makes every row a tblPortalUserToCompanyRow, so the indexer and
 * NewtblPortalUserToCompanyRow can cast without failure.
 */
namespace IxneRex.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalUserToCompany : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPortalUserToCompanyDataTable : global::System.Data.TypedTableBase<tblPortalUserToCompanyRow> {
            
            /// <summary>
            /// Adds three long columns, each defaulting to DBNull. No unique constraint is added
            /// here, so the same lngWFKPortalUser and lngWFKPortalCompany pair can appear in more
            /// than one row.
            /// </summary>
            public tblPortalUserToCompanyDataTable() {
                this.TableName = "tblPortalUserToCompany";
                this.Columns.Add("lngWPKPortalUserToCompany", typeof(long));
                this.Columns.Add("lngWFKPortalUser", typeof(long));
                this.Columns.Add("lngWFKPortalCompany", typeof(long));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPortalUserToCompanyRow this[int index] {
                get {
                    return ((tblPortalUserToCompanyRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Gives a detached row in which all three columns are DBNull. It joins Count and the
            /// indexer only after Rows.Add.
            /// </summary>
            public tblPortalUserToCompanyRow NewtblPortalUserToCompanyRow() {
                return ((tblPortalUserToCompanyRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPortalUserToCompanyRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPortalUserToCompanyRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPortalUserToCompanyRow : global::System.Data.DataRow {
            
            internal tblPortalUserToCompanyRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Unboxes the long row key. A row created but never given this value throws
            /// StrongTypingException.
            /// </summary>
            public long lngWPKPortalUserToCompany {
                get {
                    try {
                        return ((long)(this["lngWPKPortalUserToCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKPortalUserToCompany\' in table \'tblPortalUserToCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWPKPortalUserToCompany"] = value;
                }
            }
            
            /// <summary>
            /// Reading this on a new row before it is set finds DBNull, which fails the long
            /// unboxing and surfaces as StrongTypingException.
            /// </summary>
            public long lngWFKPortalUser {
                get {
                    try {
                        return ((long)(this["lngWFKPortalUser"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalUser\' in table \'tblPortalUserToCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalUser"] = value;
                }
            }
            
            public long lngWFKPortalCompany {
                get {
                    try {
                        return ((long)(this["lngWFKPortalCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalCompany\' in table \'tblPortalUserToCompany\' is DBNull.", e);
                    }
                }
                // Stores the key through the row indexer. On a row that is attached and unchanged,
                // this can mark the row Modified.
                set {
                    this["lngWFKPortalCompany"] = value;
                }
            }
        }
    }
}
