/*
 * Holds an in-memory table named tblTempGLCode with a negative auto-numbered integer key and three
 * nullable integer columns: lngFKDepartment, lngFKDivision and lngFKLocation. The constructor
 * builds the schema, and the two protected overrides make the base DataTable produce
 * tblTempGLCodeRow objects. That row class reads and writes each column through typed properties.
 * A row from NewtblTempGLCodeRow is detached until it is added to Rows.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstTempGLCode : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblTempGLCodeDataTable : global::System.Data.TypedTableBase<tblTempGLCodeRow> {
            
            public tblTempGLCodeDataTable() {
                this.TableName = "tblTempGLCode";
                global::System.Data.DataColumn columnlngPKTempGLCode = this.Columns.Add("lngPKTempGLCode", typeof(int));
                columnlngPKTempGLCode.AutoIncrement = true;
                // Seed -1 and step -1 number rows -1, -2, -3 as they are created, so generated
                // keys are negative and never collide with zero or positive values in the key
                // column.
                columnlngPKTempGLCode.AutoIncrementSeed = -1;
                columnlngPKTempGLCode.AutoIncrementStep = -1;
                columnlngPKTempGLCode.AllowDBNull = false;
                // As primary key the column must also be unique, which the generated sequence
                // satisfies.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKTempGLCode };
                // The three integer columns keep the default AllowDBNull of true, so any of them
                // may be left unset on an added row.
                this.Columns.Add("lngFKDepartment", typeof(int));
                this.Columns.Add("lngFKDivision", typeof(int));
                this.Columns.Add("lngFKLocation", typeof(int));
            }
            
            /// <summary>
            /// Counts only rows in Rows; rows made by NewtblTempGLCodeRow but not yet added are not
            /// counted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblTempGLCodeRow this[int index] {
                get {
                    return ((tblTempGLCodeRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The returned row holds its generated key and DBNull in the three other columns until
            /// the caller sets them.
            /// </summary>
            public tblTempGLCodeRow NewtblTempGLCodeRow() {
                return ((tblTempGLCodeRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base DataTable calls this for every row it creates, so each row of this table is
            /// a tblTempGLCodeRow.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblTempGLCodeRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblTempGLCodeRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblTempGLCodeRow : global::System.Data.DataRow {
            
            internal tblTempGLCodeRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Read without a DBNull guard because the key column rejects DBNull and is filled when
            /// the row is created.
            /// </summary>
            public int lngPKTempGLCode {
                get {
                    return ((int)(this["lngPKTempGLCode"]));
                }
                set {
                    this["lngPKTempGLCode"] = value;
                }
            }
            
            public int lngFKDepartment {
                get {
                    try {
                        return ((int)(this["lngFKDepartment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // Reading an unset lngFKDepartment casts DBNull to int, which throws; the
                        // catch rethrows it as StrongTypingException naming the column, so callers
                        // should check the raw value for DBNull first.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKDepartment\' in table \'tblTempGLCode\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKDepartment"] = value;
                }
            }
            
            public int lngFKDivision {
                get {
                    try {
                        return ((int)(this["lngFKDivision"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // Same DBNull rule as lngFKDepartment: an unset lngFKDivision raises
                        // StrongTypingException rather than returning a number.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKDivision\' in table \'tblTempGLCode\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKDivision"] = value;
                }
            }
            
            public int lngFKLocation {
                get {
                    try {
                        return ((int)(this["lngFKLocation"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // An unset lngFKLocation likewise raises StrongTypingException instead of
                        // returning zero.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLocation\' in table \'tblTempGLCode\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLocation"] = value;
                }
            }
        }
    }
}
