/*
 * Defines a typed table named tblPensionExportGroup with an auto-numbered int primary key and one
 * nullable string column, and the row type that exposes both as properties. The constructor lays
 * out the schema, and NewRowFromBuilder makes every row the table creates a
 * tblPensionExportGroupRow, which is what the casts in the indexer and NewtblPensionExportGroupRow
 * rely on.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPensionExportGroup : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPensionExportGroupDataTable : global::System.Data.TypedTableBase<tblPensionExportGroupRow> {
            
            public tblPensionExportGroupDataTable() {
                this.TableName = "tblPensionExportGroup";
                global::System.Data.DataColumn columnlngPKPensionExportGroup = this.Columns.Add("lngPKPensionExportGroup", typeof(int));
                columnlngPKPensionExportGroup.AutoIncrement = true;
                columnlngPKPensionExportGroup.AutoIncrementSeed = -1;
                // The counter runs -1, -2, -3 for rows made in memory, so their keys stay negative
                // and distinct from non-negative ones.
                columnlngPKPensionExportGroup.AutoIncrementStep = -1;
                columnlngPKPensionExportGroup.AllowDBNull = false;
                // Being the primary key, the column is unique: a second row with the same value
                // throws a ConstraintException when added.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPensionExportGroup };
                this.Columns.Add("strGroupName", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPensionExportGroupRow this[int index] {
                get {
                    // Position-based like Rows itself; an index outside 0 to Count - 1 throws an
                    // IndexOutOfRangeException.
                    return ((tblPensionExportGroupRow)(this.Rows[index]));
                }
            }
            
            public tblPensionExportGroupRow NewtblPensionExportGroupRow() {
                return ((tblPensionExportGroupRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPensionExportGroupRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                // DataTable uses this type when it builds row arrays such as those returned by
                // Select, so they come back as tblPensionExportGroupRow[].
                return typeof(tblPensionExportGroupRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPensionExportGroupRow : global::System.Data.DataRow {
            
            internal tblPensionExportGroupRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKPensionExportGroup {
                get {
                    return ((int)(this["lngPKPensionExportGroup"]));
                }
                set {
                    this["lngPKPensionExportGroup"] = value;
                }
            }
            
            public string strGroupName {
                get {
                    try {
                        // Until strGroupName is assigned it holds DBNull, and reading it throws a
                        // StrongTypingException; IsNull("strGroupName") tests for that without an
                        // exception.
                        return ((string)(this["strGroupName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strGroupName\' in table \'tblPensionExportGroup\' is DBNull.", e);
                    }
                }
                set {
                    this["strGroupName"] = value;
                }
            }
        }
    }
}
