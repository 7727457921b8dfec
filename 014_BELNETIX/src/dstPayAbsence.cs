/*
 * Defines the single in-memory table tblPayAbsence inside a typed DataSet, with a required
 * auto-numbered key and one optional integer column. The constructor lays out the schema. The
 * NewRowFromBuilder and GetRowType overrides make the base DataTable create tblPayAbsenceRow
 * instances, so the indexer and the row factory can cast safely. Row properties read and write
 * cells by column name.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPayAbsence : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPayAbsenceDataTable : global::System.Data.TypedTableBase<tblPayAbsenceRow> {
            
            public tblPayAbsenceDataTable() {
                this.TableName = "tblPayAbsence";
                // The negative seed and step give new rows the keys -1, -2, -3 and so on. Nulls
                // are refused, and the primary key below rejects duplicates.
                global::System.Data.DataColumn columnlngPKPayAbsence = this.Columns.Add("lngPKPayAbsence", typeof(int));
                columnlngPKPayAbsence.AutoIncrement = true;
                columnlngPKPayAbsence.AutoIncrementSeed = -1;
                columnlngPKPayAbsence.AutoIncrementStep = -1;
                columnlngPKPayAbsence.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPayAbsence };
                // This column keeps the default AllowDBNull of true and may therefore hold DBNull.
                this.Columns.Add("lngFKPay", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPayAbsenceRow this[int index] {
                get {
                    return ((tblPayAbsenceRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The returned row is detached, so it is not counted by Count until it is added to
            /// Rows.
            /// </summary>
            public tblPayAbsenceRow NewtblPayAbsenceRow() {
                return ((tblPayAbsenceRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPayAbsenceRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPayAbsenceRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPayAbsenceRow : global::System.Data.DataRow {
            
            internal tblPayAbsenceRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Because the key column refuses nulls, this getter needs no DBNull handling.
            /// Assigning a key already used in the table throws a constraint error.
            /// </summary>
            public int lngPKPayAbsence {
                get {
                    return ((int)(this["lngPKPayAbsence"]));
                }
                set {
                    this["lngPKPayAbsence"] = value;
                }
            }
            
            /// <summary>
            /// The int cast throws InvalidCastException only for DBNull. That case is rethrown as a
            /// StrongTypingException naming the column and table.
            /// </summary>
            public int lngFKPay {
                get {
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'tblPayAbsence\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPay"] = value;
                }
            }
        }
    }
}
