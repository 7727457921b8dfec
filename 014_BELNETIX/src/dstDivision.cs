/*
 * Holds divisions in a typed in-memory table with an auto-numbered integer key, an integer company
 * reference and a name string, together with a matching typed row class. NewRow builds rows
 * through the NewRowFromBuilder override, so the indexer and NewtblDivisionRow casts to
 * tblDivisionRow succeed. Reading the company or name column while it holds DBNull throws
 * StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstDivision : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblDivisionDataTable : global::System.Data.TypedTableBase<tblDivisionRow> {
            
            public tblDivisionDataTable() {
                this.TableName = "tblDivision";
                // Counting down from -1 keeps keys made in memory negative: -1, then -2, then -3.
                // The key never accepts DBNull.
                global::System.Data.DataColumn columnlngPKDivision = this.Columns.Add("lngPKDivision", typeof(int));
                columnlngPKDivision.AutoIncrement = true;
                columnlngPKDivision.AutoIncrementSeed = -1;
                columnlngPKDivision.AutoIncrementStep = -1;
                columnlngPKDivision.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKDivision };
                // Neither lngFKCompany nor strDivisionName has a default, so both hold DBNull on a
                // new row until assigned.
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("strDivisionName", typeof(string));
            }
            
            /// <summary>
            /// Includes rows in the Deleted state until changes are accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblDivisionRow this[int index] {
                get {
                    return ((tblDivisionRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The new row stays detached until Rows.Add, which enforces key uniqueness.
            /// </summary>
            public tblDivisionRow NewtblDivisionRow() {
                return ((tblDivisionRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblDivisionRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblDivisionRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblDivisionRow : global::System.Data.DataRow {
            
            internal tblDivisionRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// This column disallows DBNull, so the getter casts directly without a guard.
            /// </summary>
            public int lngPKDivision {
                get {
                    return ((int)(this["lngPKDivision"]));
                }
                set {
                    this["lngPKDivision"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        // The int cast fails only when the stored value is DBNull, and that
                        // failure is rethrown as StrongTypingException.
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblDivision\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public string strDivisionName {
                get {
                    try {
                        // An empty name is returned unchanged. Only DBNull triggers the exception
                        // below.
                        return ((string)(this["strDivisionName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strDivisionName\' in table \'tblDivision\' is DBNull.", e);
                    }
                }
                set {
                    this["strDivisionName"] = value;
                }
            }
        }
    }
}
