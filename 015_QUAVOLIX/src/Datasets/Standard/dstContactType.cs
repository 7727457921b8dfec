/*
 * Holds the typed table and row classes for contact-type records: an auto-numbered key, a contact
 * id and an int code in lngenmContactType. The constructor defines the schema, and
 * NewRowFromBuilder makes rows of type tblContactTypeRow. The row properties read the columns by
 * name and turn a DBNull read into StrongTypingException.
 */
namespace QUAVOLIX.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstContactType : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblContactTypeDataTable : global::System.Data.TypedTableBase<tblContactTypeRow> {
            
            public tblContactTypeDataTable() {
                this.TableName = "tblContactType";
                global::System.Data.DataColumn columnlngPKContactType = this.Columns.Add("lngPKContactType", typeof(int));
                columnlngPKContactType.AutoIncrement = true;
                columnlngPKContactType.AutoIncrementSeed = -1;
                // With negative seed and step, keys run -1, -2, -3 for rows created in one table
                // instance.
                columnlngPKContactType.AutoIncrementStep = -1;
                columnlngPKContactType.AllowDBNull = false;
                // The primary key makes the table reject a second row with the same key by
                // throwing ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKContactType };
                this.Columns.Add("lngFKContact", typeof(int));
                // Stored as a plain int. Nothing here limits it to a set of values, so any int is
                // accepted, and the column may hold DBNull.
                this.Columns.Add("lngenmContactType", typeof(int));
            }
            
            /// <summary>
            /// Returns Rows.Count, which also counts rows pending deletion.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblContactTypeRow(builder);
            }
            
            /// <summary>
            /// DataTable uses this to build arrays typed to tblContactTypeRow, such as the result
            /// of Select.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblContactTypeRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblContactTypeRow : global::System.Data.DataRow {
            
            internal tblContactTypeRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// The column is non-null and auto-filled, so this cast has no DBNull handling.
            /// </summary>
            public int lngPKContactType {
                get {
                    return ((int)(this["lngPKContactType"]));
                }
                set {
                    this["lngPKContactType"] = value;
                }
            }
            
            public int lngFKContact {
                get {
                    try {
                        return ((int)(this["lngFKContact"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKContact\' in table \'tblContactType\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKContact"] = value;
                }
            }
            
            /// <summary>
            /// A DBNull code throws StrongTypingException on read. The setter stores any int with
            /// no range check.
            /// </summary>
            public int lngenmContactType {
                get {
                    try {
                        return ((int)(this["lngenmContactType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmContactType\' in table \'tblContactType\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmContactType"] = value;
                }
            }
        }
    }
}
