/*
 * Keeps tblPreviousEmployment rows in memory with typed access. The table constructor builds the
 * schema: an int key column that counts down from -1 and serves as primary key, plus two int
 * columns that may hold DBNull. NewtblPreviousEmploymentRow calls the base NewRow, which calls
 * back into NewRowFromBuilder, so every row of the table is a tblPreviousEmploymentRow. The
 * indexer and the row properties depend on that when they cast.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPreviousEmployment : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPreviousEmploymentDataTable : global::System.Data.TypedTableBase<tblPreviousEmploymentRow> {
            
            public tblPreviousEmploymentDataTable() {
                this.TableName = "tblPreviousEmployment";
                global::System.Data.DataColumn columnlngPKPreviousEmployment = this.Columns.Add("lngPKPreviousEmployment", typeof(int));
                // With seed -1 and step -1, three new rows get keys -1, -2 and -3. Keys made here
                // stay negative and distinct unless a key is set by hand.
                columnlngPKPreviousEmployment.AutoIncrement = true;
                columnlngPKPreviousEmployment.AutoIncrementSeed = -1;
                columnlngPKPreviousEmployment.AutoIncrementStep = -1;
                columnlngPKPreviousEmployment.AllowDBNull = false;
                // Once this column is the primary key, the table enforces unique values: adding a
                // row whose key is already present throws ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPreviousEmployment };
                // Columns added without further settings allow DBNull. A new row holds DBNull in
                // them until a value is assigned.
                this.Columns.Add("lngFKEmployee", typeof(int));
                this.Columns.Add("lngFKTaxDistrict", typeof(int));
            }
            
            public int Count {
                get {
                    // Counts every row in the collection, including rows marked Deleted that
                    // AcceptChanges has not yet removed.
                    return this.Rows.Count;
                }
            }
            
            public tblPreviousEmploymentRow this[int index] {
                get {
                    // An index outside 0 to Count - 1 throws from Rows. The cast holds because
                    // NewRowFromBuilder creates every row of this table.
                    return ((tblPreviousEmploymentRow)(this.Rows[index]));
                }
            }
            
            public tblPreviousEmploymentRow NewtblPreviousEmploymentRow() {
                // The row comes back detached and joins the table only when it is passed to
                // Rows.Add.
                return ((tblPreviousEmploymentRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPreviousEmploymentRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPreviousEmploymentRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPreviousEmploymentRow : global::System.Data.DataRow {
            
            internal tblPreviousEmploymentRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKPreviousEmployment {
                get {
                    return ((int)(this["lngPKPreviousEmployment"]));
                }
                set {
                    this["lngPKPreviousEmployment"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // A DBNull value fails the int cast. It is rethrown as
                        // StrongTypingException naming the column and table, with the original
                        // kept as the inner exception; call IsNull on the column first when it may
                        // be empty.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblPreviousEmployment\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
            
            public int lngFKTaxDistrict {
                get {
                    try {
                        return ((int)(this["lngFKTaxDistrict"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKTaxDistrict\' in table \'tblPreviousEmployment\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKTaxDistrict"] = value;
                }
            }
        }
    }
}
