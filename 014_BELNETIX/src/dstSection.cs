/*
 * Sets up the tblSection table of the dstSection DataSet with an auto-numbered integer key and a
 * nullable string column, strSectionName, along with a typed row that exposes both. New rows come
 * from NewtblSectionRow through the overridden NewRowFromBuilder, and the indexer casts stored
 * rows back to tblSectionRow.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstSection : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblSectionDataTable : global::System.Data.TypedTableBase<tblSectionRow> {
            
            public tblSectionDataTable() {
                this.TableName = "tblSection";
                global::System.Data.DataColumn columnlngPKSection = this.Columns.Add("lngPKSection", typeof(int));
                columnlngPKSection.AutoIncrement = true;
                columnlngPKSection.AutoIncrementSeed = -1;
                columnlngPKSection.AutoIncrementStep = -1;
                columnlngPKSection.AllowDBNull = false;
                // Making this column the key also makes it unique, so two rows with key -1 cannot
                // both be in Rows.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKSection };
                // The column is nullable, so strSectionName may hold DBNull. An empty string
                // counts as a stored value, not as DBNull.
                this.Columns.Add("strSectionName", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblSectionRow this[int index] {
                get {
                    return ((tblSectionRow)(this.Rows[index]));
                }
            }
            
            public tblSectionRow NewtblSectionRow() {
                return ((tblSectionRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblSectionRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblSectionRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblSectionRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Only code in this assembly can call this constructor; the table calls it from
            /// NewRowFromBuilder with the builder that the base DataTable supplies.
            /// </summary>
            internal tblSectionRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKSection {
                get {
                    return ((int)(this["lngPKSection"]));
                }
                set {
                    this["lngPKSection"] = value;
                }
            }
            
            /// <summary>
            /// Casting DBNull to string throws InvalidCastException, so a missing name shows up as
            /// a StrongTypingException rather than as null. An empty string reads back as an empty
            /// string.
            /// </summary>
            public string strSectionName {
                get {
                    try {
                        return ((string)(this["strSectionName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strSectionName\' in table \'tblSection\' is DBNull.", e);
                    }
                }
                set {
                    this["strSectionName"] = value;
                }
            }
        }
    }
}
