/*
 * Holds average weekly earnings rows in memory, each linking an employee key and a user key under
 * a negative key that the table generates. The table constructor defines the three int columns.
 * The row factory overrides tie the table to tblAverageWeeklyEarningsRow, so the indexer and
 * NewtblAverageWeeklyEarningsRow both hand back typed rows. The foreign-key properties cast the
 * raw column value and turn the InvalidCastException raised by DBNull into StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstAverageWeeklyEarnings : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblAverageWeeklyEarningsDataTable : global::System.Data.TypedTableBase<tblAverageWeeklyEarningsRow> {
            
            public tblAverageWeeklyEarningsDataTable() {
                this.TableName = "tblAverageWeeklyEarnings";
                global::System.Data.DataColumn columnlngPKAverageWeeklyEarnings = this.Columns.Add("lngPKAverageWeeklyEarnings", typeof(int));
                columnlngPKAverageWeeklyEarnings.AutoIncrement = true;
                columnlngPKAverageWeeklyEarnings.AutoIncrementSeed = -1;
                // With a seed of -1 and a step of -1, the first new row gets -1 and the next -2,
                // so keys made locally stay negative.
                columnlngPKAverageWeeklyEarnings.AutoIncrementStep = -1;
                // The key is kept non-null. The primary key set next requires that as well and
                // adds uniqueness, so a repeated key throws ConstraintException when its row is
                // added.
                columnlngPKAverageWeeklyEarnings.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKAverageWeeklyEarnings };
                this.Columns.Add("lngFKEmployee", typeof(int));
                this.Columns.Add("lngFKUser", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblAverageWeeklyEarningsRow this[int index] {
                get {
                    // The cast relies on NewRowFromBuilder below making each row of this table a
                    // tblAverageWeeklyEarningsRow.
                    return ((tblAverageWeeklyEarningsRow)(this.Rows[index]));
                }
            }
            
            public tblAverageWeeklyEarningsRow NewtblAverageWeeklyEarningsRow() {
                return ((tblAverageWeeklyEarningsRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblAverageWeeklyEarningsRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                // This reports the row class to DataTable and must match what NewRowFromBuilder
                // builds, so the two change together.
                return typeof(tblAverageWeeklyEarningsRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblAverageWeeklyEarningsRow : global::System.Data.DataRow {
            
            internal tblAverageWeeklyEarningsRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKAverageWeeklyEarnings {
                get {
                    // The key column is non-null, so this cast has no DBNull guard.
                    return ((int)(this["lngPKAverageWeeklyEarnings"]));
                }
                set {
                    this["lngPKAverageWeeklyEarnings"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // An unset employee key reaches here as DBNull, which fails the int cast,
                        // and the exception is rewrapped with the column name.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblAverageWeeklyEarnings\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
            
            public int lngFKUser {
                get {
                    try {
                        return ((int)(this["lngFKUser"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKUser\' in table \'tblAverageWeeklyEarnings\' is DBNull.", e);
                    }
                }
                set {
                    // Storing an int replaces any DBNull, so a user key of 0 is stored as 0, not
                    // as null.
                    this["lngFKUser"] = value;
                }
            }
        }
    }
}
