/*
 * Defines a typed table named tblPensionExportDetail and its row type. Each row carries its own
 * auto-numbered key and three nullable int columns whose names match the keys of the export, field
 * and group tables. The constructor sets up the schema, the typed Count and indexer wrap Rows, and
 * NewRowFromBuilder makes every row the table creates a tblPensionExportDetailRow. Row properties
 * read by column name, so they depend on the names added in the constructor; renaming a column
 * there without changing the property strings makes the reads fail at run time.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPensionExportDetail : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPensionExportDetailDataTable : global::System.Data.TypedTableBase<tblPensionExportDetailRow> {
            
            public tblPensionExportDetailDataTable() {
                this.TableName = "tblPensionExportDetail";
                global::System.Data.DataColumn columnlngPKPensionExportDetail = this.Columns.Add("lngPKPensionExportDetail", typeof(int));
                columnlngPKPensionExportDetail.AutoIncrement = true;
                // Counting down from -1 gives new rows -1, -2, -3 and so on, keeping keys made in
                // memory apart from any non-negative key values in the table.
                columnlngPKPensionExportDetail.AutoIncrementSeed = -1;
                columnlngPKPensionExportDetail.AutoIncrementStep = -1;
                columnlngPKPensionExportDetail.AllowDBNull = false;
                // As primary key the column is also unique, so a repeated key value throws a
                // ConstraintException when the row is added or the key is changed, and Rows.Find
                // can locate a row by this value.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPensionExportDetail };
                // The constructor adds no constraint to these three columns, so any int or DBNull
                // is accepted, whether or not a matching key exists in another table.
                this.Columns.Add("lngFKPensionExport", typeof(int));
                this.Columns.Add("lngFKPensionExportField", typeof(int));
                this.Columns.Add("lngFKPensionExportGroup", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPensionExportDetailRow this[int index] {
                get {
                    // The index is a position in Rows, not a key value; a position outside 0 to
                    // Count - 1 throws an IndexOutOfRangeException.
                    return ((tblPensionExportDetailRow)(this.Rows[index]));
                }
            }
            
            public tblPensionExportDetailRow NewtblPensionExportDetailRow() {
                return ((tblPensionExportDetailRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                // NewRow calls this override, and returning the typed row here is what lets the
                // casts in the indexer and NewtblPensionExportDetailRow succeed.
                return new tblPensionExportDetailRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPensionExportDetailRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPensionExportDetailRow : global::System.Data.DataRow {
            
            internal tblPensionExportDetailRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKPensionExportDetail {
                get {
                    return ((int)(this["lngPKPensionExportDetail"]));
                }
                set {
                    this["lngPKPensionExportDetail"] = value;
                }
            }
            
            public int lngFKPensionExport {
                get {
                    try {
                        // A column that was never set holds DBNull, so this cast throws; call
                        // IsNull with the column name first when the value may be absent.
                        return ((int)(this["lngFKPensionExport"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPensionExport\' in table \'tblPensionExportDetail\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPensionExport"] = value;
                }
            }
            
            public int lngFKPensionExportField {
                get {
                    try {
                        return ((int)(this["lngFKPensionExportField"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPensionExportField\' in table \'tblPensionExportDetail\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPensionExportField"] = value;
                }
            }
            
            public int lngFKPensionExportGroup {
                get {
                    try {
                        // The catch keeps the InvalidCastException as inner exception, so the
                        // failed cast is still visible to whoever handles the
                        // StrongTypingException.
                        return ((int)(this["lngFKPensionExportGroup"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPensionExportGroup\' in table \'tblPensionExportDetail\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPensionExportGroup"] = value;
                }
            }
        }
    }
}
