/*
 * Defines an in-memory table of person rows with an auto-numbered integer key and three nullable
 * integer columns: lngFKCompany, lngFKLUTitle and lngenmContactType. The constructor lays out the
 * schema. The table's NewRow path goes through NewRowFromBuilder, so each row it creates is a
 * tblPersonRow. The typed properties on that row cast the column values to int. They report an
 * unset reference column as a StrongTypingException rather than returning a default.
 */
namespace QUAVOLIX.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPerson : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPersonDataTable : global::System.Data.TypedTableBase<tblPersonRow> {
            
            public tblPersonDataTable() {
                this.TableName = "tblPerson";
                // The key is the only column configured beyond name and type; the other three take
                // DataColumn defaults.
                global::System.Data.DataColumn columnlngPKPerson = this.Columns.Add("lngPKPerson", typeof(int));
                columnlngPKPerson.AutoIncrement = true;
                // Rows created in memory receive keys -1, -2, -3 in creation order because seed
                // and step are both -1.
                columnlngPKPerson.AutoIncrementSeed = -1;
                columnlngPKPerson.AutoIncrementStep = -1;
                // With AutoIncrement on, NewRow fills this column at once, so disallowing DBNull
                // does not block row creation.
                columnlngPKPerson.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPerson };
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngFKLUTitle", typeof(int));
                // The value is stored as a plain int, and nothing here limits which numbers are
                // accepted.
                this.Columns.Add("lngenmContactType", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The table's NewRow calls this. Returning the typed row is what lets callers cast the
            /// result to tblPersonRow.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPersonRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPersonRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPersonRow : global::System.Data.DataRow {
            
            internal tblPersonRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// This getter has no DBNull handling and relies on the column refusing DBNull.
            /// </summary>
            public int lngPKPerson {
                get {
                    return ((int)(this["lngPKPerson"]));
                }
                set {
                    this["lngPKPerson"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // A DBNull value makes the cast fail; the exception is wrapped so the
                        // message names the column and the table.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblPerson\' is DBNull.", e);
                    }
                }
                // The setter takes only int, so this property cannot write DBNull back into the
                // column.
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public int lngFKLUTitle {
                get {
                    try {
                        return ((int)(this["lngFKLUTitle"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUTitle\' in table \'tblPerson\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUTitle"] = value;
                }
            }
            
            public int lngenmContactType {
                get {
                    try {
                        return ((int)(this["lngenmContactType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmContactType\' in table \'tblPerson\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmContactType"] = value;
                }
            }
        }
    }
}
