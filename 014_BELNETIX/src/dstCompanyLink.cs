/*
 * Keeps tblCompanyLink rows in memory, each a negative-seeded integer key plus two company
 * references, lngFKCompany and lngFKCompanyLinkedTo. The table constructor builds the three
 * columns and the primary key. New rows come from NewtblCompanyLinkRow through NewRow and
 * NewRowFromBuilder, and they count in Count only after being added to Rows. The row properties
 * read and write cells by column name, and a DBNull read is raised as StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstCompanyLink : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblCompanyLinkDataTable : global::System.Data.TypedTableBase<tblCompanyLinkRow> {
            
            public tblCompanyLinkDataTable() {
                this.TableName = "tblCompanyLink";
                global::System.Data.DataColumn columnlngPKCompanyLink = this.Columns.Add("lngPKCompanyLink", typeof(int));
                // New rows get the keys -1, -2, -3 in turn, and the PrimaryKey set below makes
                // each key unique.
                columnlngPKCompanyLink.AutoIncrement = true;
                columnlngPKCompanyLink.AutoIncrementSeed = -1;
                columnlngPKCompanyLink.AutoIncrementStep = -1;
                columnlngPKCompanyLink.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKCompanyLink };
                // The constructor adds no constraint between the two company columns. A row may
                // name the same company in both, and a second row with the same pair is accepted.
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngFKCompanyLinkedTo", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblCompanyLinkRow this[int index] {
                get {
                    return ((tblCompanyLinkRow)(this.Rows[index]));
                }
            }
            
            public tblCompanyLinkRow NewtblCompanyLinkRow() {
                // Returns a detached row whose two company cells stay DBNull until they are set.
                return ((tblCompanyLinkRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblCompanyLinkRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblCompanyLinkRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblCompanyLinkRow : global::System.Data.DataRow {
            
            internal tblCompanyLinkRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKCompanyLink {
                get {
                    // No catch is needed here, as the key column disallows DBNull and new rows
                    // receive an auto-increment value.
                    return ((int)(this["lngPKCompanyLink"]));
                }
                set {
                    this["lngPKCompanyLink"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblCompanyLink\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public int lngFKCompanyLinkedTo {
                get {
                    try {
                        // Reading an unset cell throws StrongTypingException naming
                        // lngFKCompanyLinkedTo. The value is not checked against lngFKCompany.
                        return ((int)(this["lngFKCompanyLinkedTo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompanyLinkedTo\' in table \'tblCompanyLink\' is DBNull.", e);
                    }
                }
                set {
                    // Any int is stored, including the value already held in lngFKCompany.
                    this["lngFKCompanyLinkedTo"] = value;
                }
            }
        }
    }
}
