/*
 * Defines a typed table and row for tblPortalLocation, seven columns that mix Int64, Int32 and
 * string values. The table constructor fixes the schema. NewtblPortalLocationRow reaches the
 * overridden NewRowFromBuilder through the base NewRow, so the indexer's cast to
 * tblPortalLocationRow holds for rows this table created. Each row property reads and writes its
 * column by name and turns a DBNull read into StrongTypingException. The columns
 * lngWFKPortalCompany and lngWFKPortalRegistration are plain Int64 values, and no DataRelation or
 * constraint is declared for them here.
 */
namespace IxneRex.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalLocation : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPortalLocationDataTable : global::System.Data.TypedTableBase<tblPortalLocationRow> {
            
            /// <summary>
            /// Add order fixes ItemArray positions 0 to 6, from lngWPKPortalLocation to
            /// strShortCode, so inserting a column in the middle shifts every later index. No
            /// default values are set, so each new row holds DBNull in all seven columns.
            /// </summary>
            public tblPortalLocationDataTable() {
                this.TableName = "tblPortalLocation";
                this.Columns.Add("lngWPKPortalLocation", typeof(long));
                this.Columns.Add("lngPKPortalLocation", typeof(int));
                this.Columns.Add("lngWFKPortalCompany", typeof(long));
                this.Columns.Add("lngWFKPortalRegistration", typeof(long));
                this.Columns.Add("strLocationGLCode", typeof(string));
                this.Columns.Add("strLocationName", typeof(string));
                this.Columns.Add("strShortCode", typeof(string));
            }
            
            /// <summary>
            /// Counts every row in Rows, including those marked Deleted whose changes have not yet
            /// been accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// With Count 2, indexes 0 and 1 are valid; any other index throws from the base
            /// collection before the cast runs.
            /// </summary>
            public tblPortalLocationRow this[int index] {
                get {
                    return ((tblPortalLocationRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row. Setting its properties does not add it to the table, so the
            /// caller must add it to Rows.
            /// </summary>
            public tblPortalLocationRow NewtblPortalLocationRow() {
                return ((tblPortalLocationRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base table calls this each time it creates a row, so every row it holds is of
            /// this class.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPortalLocationRow(builder);
            }
            
            /// <summary>
            /// Reports the row class to the base table, which uses it when it needs an array of
            /// this row type.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblPortalLocationRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPortalLocationRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so code outside this assembly gets rows only through
            /// NewtblPortalLocationRow or the Rows collection.
            /// </summary>
            internal tblPortalLocationRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// The Int64 value is read by unboxing, which fails with InvalidCastException on
            /// DBNull; the catch turns that into StrongTypingException naming the column and table.
            /// </summary>
            public long lngWPKPortalLocation {
                get {
                    try {
                        return ((long)(this["lngWPKPortalLocation"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKPortalLocation\' in table \'tblPortalLocation\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWPKPortalLocation"] = value;
                }
            }
            
            /// <summary>
            /// This column is Int32, while lngWPKPortalLocation is Int64, and the setter stores the
            /// int as given.
            /// </summary>
            public int lngPKPortalLocation {
                get {
                    try {
                        return ((int)(this["lngPKPortalLocation"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKPortalLocation\' in table \'tblPortalLocation\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKPortalLocation"] = value;
                }
            }
            
            /// <summary>
            /// Values written here are not checked against any other table; any long, including 0,
            /// is stored.
            /// </summary>
            public long lngWFKPortalCompany {
                get {
                    try {
                        return ((long)(this["lngWFKPortalCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalCompany\' in table \'tblPortalLocation\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalCompany"] = value;
                }
            }
            
            public long lngWFKPortalRegistration {
                get {
                    try {
                        return ((long)(this["lngWFKPortalRegistration"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalRegistration\' in table \'tblPortalLocation\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalRegistration"] = value;
                }
            }
            
            /// <summary>
            /// String columns also raise StrongTypingException on DBNull, because DBNull cannot be
            /// cast to string.
            /// </summary>
            public string strLocationGLCode {
                get {
                    try {
                        return ((string)(this["strLocationGLCode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strLocationGLCode\' in table \'tblPortalLocation\' is DBNull.", e);
                    }
                }
                set {
                    this["strLocationGLCode"] = value;
                }
            }
            
            public string strLocationName {
                get {
                    try {
                        return ((string)(this["strLocationName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strLocationName\' in table \'tblPortalLocation\' is DBNull.", e);
                    }
                }
                set {
                    this["strLocationName"] = value;
                }
            }
            
            /// <summary>
            /// As with the other string columns, callers must set a value before reading, or first
            /// test the column with the row's IsNull.
            /// </summary>
            public string strShortCode {
                get {
                    try {
                        return ((string)(this["strShortCode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strShortCode\' in table \'tblPortalLocation\' is DBNull.", e);
                    }
                }
                set {
                    this["strShortCode"] = value;
                }
            }
        }
    }
}
