/*
 * Defines a typed table named tblPensionExport and its row type, so callers read and write its
 * three columns as int and string properties instead of indexing by column name and casting. The
 * table constructor builds the schema: a non-null, auto-numbered int column that is also the
 * primary key, plus one nullable int column and one nullable string column. NewRow calls the
 * NewRowFromBuilder override, which wraps each builder in a tblPensionExportRow. The row
 * properties cast the stored object, and the non-key ones turn the cast failure caused by DBNull
 * into a StrongTypingException that names the column.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPensionExport : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPensionExportDataTable : global::System.Data.TypedTableBase<tblPensionExportRow> {
            
            public tblPensionExportDataTable() {
                this.TableName = "tblPensionExport";
                global::System.Data.DataColumn columnlngPKPensionExport = this.Columns.Add("lngPKPensionExport", typeof(int));
                columnlngPKPensionExport.AutoIncrement = true;
                // Seed and step of -1 make locally created keys count down: the first three rows
                // made by NewtblPensionExportRow on an empty table get -1, -2 and -3. A falling
                // counter only follows values lower than itself, so rows loaded with positive keys
                // do not pull it upward.
                columnlngPKPensionExport.AutoIncrementSeed = -1;
                columnlngPKPensionExport.AutoIncrementStep = -1;
                columnlngPKPensionExport.AllowDBNull = false;
                // Setting the primary key also puts a unique constraint on the column, so adding a
                // row whose key value is already used throws a ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPensionExport };
                this.Columns.Add("lngFKBeneficiary", typeof(int));
                this.Columns.Add("strDefinitionName", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPensionExportRow this[int index] {
                get {
                    return ((tblPensionExportRow)(this.Rows[index]));
                }
            }
            
            public tblPensionExportRow NewtblPensionExportRow() {
                // NewRow returns a detached row whose key is already filled from the counter and
                // whose other two columns hold DBNull; the row joins the table only after
                // Rows.Add.
                return ((tblPensionExportRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPensionExportRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPensionExportRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPensionExportRow : global::System.Data.DataRow {
            
            internal tblPensionExportRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKPensionExport {
                get {
                    return ((int)(this["lngPKPensionExport"]));
                }
                set {
                    this["lngPKPensionExport"] = value;
                }
            }
            
            public int lngFKBeneficiary {
                get {
                    try {
                        // A column that was never assigned holds DBNull, and the unboxing cast
                        // fails; check IsNull("lngFKBeneficiary") first to test for that without
                        // an exception.
                        return ((int)(this["lngFKBeneficiary"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBeneficiary\' in table \'tblPensionExport\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBeneficiary"] = value;
                }
            }
            
            public string strDefinitionName {
                get {
                    try {
                        return ((string)(this["strDefinitionName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strDefinitionName\' in table \'tblPensionExport\' is DBNull.", e);
                    }
                }
                set {
                    this["strDefinitionName"] = value;
                }
            }
        }
    }
}
