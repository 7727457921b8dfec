/*
 * Defines a typed table named tblPensionExportField with an auto-numbered int primary key and one
 * nullable string column, and the row type that exposes both as properties. The table builds its
 * schema in the constructor and creates its rows through NewRowFromBuilder, so every row in Rows
 * can be cast to tblPensionExportFieldRow, as the indexer and NewtblPensionExportFieldRow do.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPensionExportField : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPensionExportFieldDataTable : global::System.Data.TypedTableBase<tblPensionExportFieldRow> {
            
            public tblPensionExportFieldDataTable() {
                this.TableName = "tblPensionExportField";
                global::System.Data.DataColumn columnlngPKPensionExportField = this.Columns.Add("lngPKPensionExportField", typeof(int));
                columnlngPKPensionExportField.AutoIncrement = true;
                columnlngPKPensionExportField.AutoIncrementSeed = -1;
                // With seed and step -1, new rows get -1, -2, -3 and so on, keeping in-memory keys
                // apart from non-negative ones.
                columnlngPKPensionExportField.AutoIncrementStep = -1;
                columnlngPKPensionExportField.AllowDBNull = false;
                // The primary key makes the column unique; adding a row with a key that is already
                // present throws a ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPensionExportField };
                this.Columns.Add("strFieldname", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPensionExportFieldRow this[int index] {
                get {
                    return ((tblPensionExportFieldRow)(this.Rows[index]));
                }
            }
            
            public tblPensionExportFieldRow NewtblPensionExportFieldRow() {
                return ((tblPensionExportFieldRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPensionExportFieldRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPensionExportFieldRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPensionExportFieldRow : global::System.Data.DataRow {
            
            internal tblPensionExportFieldRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKPensionExportField {
                get {
                    // AllowDBNull is false on the key column, so a row cannot be added to the
                    // table while the key is null; this getter therefore has no
                    // StrongTypingException wrapper.
                    return ((int)(this["lngPKPensionExportField"]));
                }
                set {
                    this["lngPKPensionExportField"] = value;
                }
            }
            
            public string strFieldname {
                get {
                    try {
                        // A DBNull value fails the string cast, and the catch rethrows it as a
                        // StrongTypingException carrying the column and table names, with the
                        // original exception kept as inner exception.
                        return ((string)(this["strFieldname"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strFieldname\' in table \'tblPensionExportField\' is DBNull.", e);
                    }
                }
                set {
                    this["strFieldname"] = value;
                }
            }
        }
    }
}
