/*
 * Defines tblEOYValidation, a typed table with an auto-numbered int key and one nullable int
 * column, lngFKCompany, together with its typed row class. NewRowFromBuilder and GetRowType make
 * the table create and report tblEOYValidationRow, which exposes both columns as typed properties.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstEOYValidation : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblEOYValidationDataTable : global::System.Data.TypedTableBase<tblEOYValidationRow> {
            
            public tblEOYValidationDataTable() {
                this.TableName = "tblEOYValidation";
                global::System.Data.DataColumn columnlngPKEOYValidation = this.Columns.Add("lngPKEOYValidation", typeof(int));
                columnlngPKEOYValidation.AutoIncrement = true;
                // A seed of -1 with a step of -1 gives locally created rows the keys -1, -2, -3 in
                // order of creation.
                columnlngPKEOYValidation.AutoIncrementSeed = -1;
                columnlngPKEOYValidation.AutoIncrementStep = -1;
                columnlngPKEOYValidation.AllowDBNull = false;
                // The single-column primary key makes lngPKEOYValidation unique, so a repeated
                // value on Rows.Add throws ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKEOYValidation };
                this.Columns.Add("lngFKCompany", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Returns the row at that position in Rows. A row marked Deleted is still returned,
            /// but reading its fields throws DeletedRowInaccessibleException.
            /// </summary>
            public tblEOYValidationRow this[int index] {
                get {
                    return ((tblEOYValidationRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The returned row already holds its auto-increment key but is not in the table until
            /// it is passed to Rows.Add.
            /// </summary>
            public tblEOYValidationRow NewtblEOYValidationRow() {
                return ((tblEOYValidationRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblEOYValidationRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblEOYValidationRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblEOYValidationRow : global::System.Data.DataRow {
            
            internal tblEOYValidationRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKEOYValidation {
                get {
                    return ((int)(this["lngPKEOYValidation"]));
                }
                set {
                    this["lngPKEOYValidation"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        // Reading before any assignment throws StrongTypingException because the
                        // column starts as DBNull. Assigning 0 instead gives a readable 0.
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblEOYValidation\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
        }
    }
}
