/*
 * Holds an in-memory table named tblTempBatchInput, keyed by a negative auto-numbered integer and
 * carrying three nullable integer columns: lngFKAdditionDeduction, lngFKCompany and lngFKEmployee.
 * The table constructor builds the schema, and the two protected overrides make the base DataTable
 * produce tblTempBatchInputRow objects. The row class then reads and writes each column through
 * typed properties. A row from NewtblTempBatchInputRow is detached until it is added to Rows, so
 * Count and the indexer see it only after that.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstTempBatchInput : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblTempBatchInputDataTable : global::System.Data.TypedTableBase<tblTempBatchInputRow> {
            
            public tblTempBatchInputDataTable() {
                this.TableName = "tblTempBatchInput";
                global::System.Data.DataColumn columnlngPKTempBatchInput = this.Columns.Add("lngPKTempBatchInput", typeof(int));
                columnlngPKTempBatchInput.AutoIncrement = true;
                // Seed -1 with step -1 numbers new rows -1, -2, -3 and so on, so generated keys
                // are negative and never equal a zero or positive value placed in the key column.
                columnlngPKTempBatchInput.AutoIncrementSeed = -1;
                columnlngPKTempBatchInput.AutoIncrementStep = -1;
                columnlngPKTempBatchInput.AllowDBNull = false;
                // Making the column the primary key also forces its values to be unique within the
                // table.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKTempBatchInput };
                // These three columns keep the default AllowDBNull of true, so a row may be added
                // with them unset.
                this.Columns.Add("lngFKAdditionDeduction", typeof(int));
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngFKEmployee", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The cast holds because NewRowFromBuilder creates every row of this table; an index
            /// outside 0 to Count-1 throws from Rows.
            /// </summary>
            public tblTempBatchInputRow this[int index] {
                get {
                    return ((tblTempBatchInputRow)(this.Rows[index]));
                }
            }
            
            public tblTempBatchInputRow NewtblTempBatchInputRow() {
                return ((tblTempBatchInputRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base DataTable calls this whenever it creates a row, including inside NewRow,
            /// which is what the cast in NewtblTempBatchInputRow relies on.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblTempBatchInputRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblTempBatchInputRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblTempBatchInputRow : global::System.Data.DataRow {
            
            internal tblTempBatchInputRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// No DBNull guard is needed here because the key column rejects DBNull and is filled
            /// when the row is created.
            /// </summary>
            public int lngPKTempBatchInput {
                get {
                    return ((int)(this["lngPKTempBatchInput"]));
                }
                set {
                    this["lngPKTempBatchInput"] = value;
                }
            }
            
            public int lngFKAdditionDeduction {
                get {
                    try {
                        return ((int)(this["lngFKAdditionDeduction"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // Reading an unset column casts DBNull to int, which throws; this rethrows
                        // it as StrongTypingException naming the column, so callers must check the
                        // raw value for DBNull before reading.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKAdditionDeduction\' in table \'tblTempBatchInput\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKAdditionDeduction"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblTempBatchInput\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblTempBatchInput\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
        }
    }
}
