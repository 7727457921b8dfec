/*
 * Defines a typed DataSet whose one table, tblPeriodWeek, has an auto-numbered integer key and one
 * nullable integer column. The table constructor lays out the schema. NewtblPeriodWeekRow asks the
 * DataTable base for a row, and the base calls back NewRowFromBuilder so that the row is a
 * tblPeriodWeekRow. That row's properties read and write cells by column name.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPeriodWeek : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPeriodWeekDataTable : global::System.Data.TypedTableBase<tblPeriodWeekRow> {
            
            public tblPeriodWeekDataTable() {
                this.TableName = "tblPeriodWeek";
                global::System.Data.DataColumn columnlngPKPeriodWeek = this.Columns.Add("lngPKPeriodWeek", typeof(int));
                columnlngPKPeriodWeek.AutoIncrement = true;
                // A seed and step of -1 number locally created rows -1, -2, -3 and so on, so their
                // keys never equal a zero or positive key.
                columnlngPKPeriodWeek.AutoIncrementSeed = -1;
                columnlngPKPeriodWeek.AutoIncrementStep = -1;
                columnlngPKPeriodWeek.AllowDBNull = false;
                // Making the column the primary key also makes it unique, so adding or editing a
                // row in a way that repeats a key throws ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPeriodWeek };
                // This column has no AllowDBNull setting, so it accepts DBNull, which the row
                // getter has to handle.
                this.Columns.Add("lngFKLUTaxYear", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPeriodWeekRow this[int index] {
                get {
                    return ((tblPeriodWeekRow)(this.Rows[index]));
                }
            }
            
            public tblPeriodWeekRow NewtblPeriodWeekRow() {
                return ((tblPeriodWeekRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPeriodWeekRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPeriodWeekRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPeriodWeekRow : global::System.Data.DataRow {
            
            internal tblPeriodWeekRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// No try block is needed here, because the key column rejects DBNull and gets a number
            /// as soon as the row is created.
            /// </summary>
            public int lngPKPeriodWeek {
                get {
                    return ((int)(this["lngPKPeriodWeek"]));
                }
                set {
                    this["lngPKPeriodWeek"] = value;
                }
            }
            
            public int lngFKLUTaxYear {
                get {
                    try {
                        return ((int)(this["lngFKLUTaxYear"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // Casting DBNull.Value to int throws InvalidCastException, which is
                        // rethrown as a StrongTypingException naming the column. Callers can test
                        // the cell first with IsNull("lngFKUTaxYear").
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUTaxYear\' in table \'tblPeriodWeek\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUTaxYear"] = value;
                }
            }
        }
    }
}
