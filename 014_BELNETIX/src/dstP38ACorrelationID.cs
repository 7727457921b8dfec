/*
 * Holds rows that pair a locally generated negative integer key with three text columns and a
 * true/false flag, inside a typed DataSet. The table constructor fixes the schema once. Rows come
 * from NewtblP38ACorrelationIDRow, which goes through NewRow and the NewRowFromBuilder override.
 * Each row property maps to one column by name. A column left empty reads back as a
 * StrongTypingException rather than null or false.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstP38ACorrelationID : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblP38ACorrelationIDDataTable : global::System.Data.TypedTableBase<tblP38ACorrelationIDRow> {
            
            public tblP38ACorrelationIDDataTable() {
                this.TableName = "tblP38ACorrelationID";
                // A seed and step of -1 give new rows the keys -1, -2, -3 in order of creation.
                // Together with AllowDBNull false and the primary key, this means every row in the
                // table has a distinct, non-null key.
                global::System.Data.DataColumn columnlngPKP38ACorrelationID = this.Columns.Add("lngPKP38ACorrelationID", typeof(int));
                columnlngPKP38ACorrelationID.AutoIncrement = true;
                columnlngPKP38ACorrelationID.AutoIncrementSeed = -1;
                columnlngPKP38ACorrelationID.AutoIncrementStep = -1;
                columnlngPKP38ACorrelationID.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKP38ACorrelationID };
                // The text and flag columns accept DBNull, so a fresh row has no value in them
                // until each one is set.
                this.Columns.Add("strEOYP38ACorreleationID", typeof(string));
                this.Columns.Add("strEOYP38AStatus", typeof(string));
                this.Columns.Add("strEOYP38AError", typeof(string));
                this.Columns.Add("blnBlank", typeof(bool));
            }
            
            /// <summary>
            /// Counts every entry in Rows, including rows marked deleted whose changes have not yet
            /// been accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Reads Rows by position and casts to the typed row. An index outside 0 to Count - 1
            /// throws from the row collection.
            /// </summary>
            public tblP38ACorrelationIDRow this[int index] {
                get {
                    return ((tblP38ACorrelationIDRow)(this.Rows[index]));
                }
            }
            
            public tblP38ACorrelationIDRow NewtblP38ACorrelationIDRow() {
                return ((tblP38ACorrelationIDRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base table creates its rows through this method, so every row it holds is a
            /// tblP38ACorrelationIDRow and the casts above succeed.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblP38ACorrelationIDRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblP38ACorrelationIDRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblP38ACorrelationIDRow : global::System.Data.DataRow {
            
            /// <summary>
            /// The constructor is internal, so code outside the assembly gets rows only from the
            /// table.
            /// </summary>
            internal tblP38ACorrelationIDRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKP38ACorrelationID {
                get {
                    return ((int)(this["lngPKP38ACorrelationID"]));
                }
                set {
                    this["lngPKP38ACorrelationID"] = value;
                }
            }
            
            public string strEOYP38ACorreleationID {
                get {
                    try {
                        // A string cast of DBNull.Value throws, so an unset text column surfaces
                        // as StrongTypingException instead of null.
                        return ((string)(this["strEOYP38ACorreleationID"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEOYP38ACorreleationID\' in table \'tblP38ACorrelationID\' is DBNull.", e);
                    }
                }
                set {
                    this["strEOYP38ACorreleationID"] = value;
                }
            }
            
            public string strEOYP38AStatus {
                get {
                    try {
                        return ((string)(this["strEOYP38AStatus"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEOYP38AStatus\' in table \'tblP38ACorrelationID\' is DBNull.", e);
                    }
                }
                set {
                    this["strEOYP38AStatus"] = value;
                }
            }
            
            public string strEOYP38AError {
                get {
                    try {
                        return ((string)(this["strEOYP38AError"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEOYP38AError\' in table \'tblP38ACorrelationID\' is DBNull.", e);
                    }
                }
                set {
                    this["strEOYP38AError"] = value;
                }
            }
            
            public bool blnBlank {
                get {
                    try {
                        // An unset flag is not read as false; the failed cast is reported as
                        // StrongTypingException naming blnBlank.
                        return ((bool)(this["blnBlank"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnBlank\' in table \'tblP38ACorrelationID\' is DBNull.", e);
                    }
                }
                set {
                    this["blnBlank"] = value;
                }
            }
        }
    }
}
