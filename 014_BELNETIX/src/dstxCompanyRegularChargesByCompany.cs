/*
 * Defines a typed DataSet for the spxSelectCompanyRegularChargesByCompany table, with each row
 * holding a string strName and a double dblAmount. The table sets up both columns, exposes them as
 * DataColumn properties and makes the base DataTable create the typed row. The row's properties
 * read and write the cells by name. Rows come from NewspxSelectCompanyRegularChargesByCompanyRow
 * and join the table through Rows.Add.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxCompanyRegularChargesByCompany : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class spxSelectCompanyRegularChargesByCompanyDataTable : global::System.Data.TypedTableBase<spxSelectCompanyRegularChargesByCompanyRow> {
            
            public spxSelectCompanyRegularChargesByCompanyDataTable() {
                this.TableName = "spxSelectCompanyRegularChargesByCompany";
                this.Columns.Add("strName", typeof(string));
                // dblAmount is a double column, so amounts are binary floating point: adding 0.1
                // and 0.2 read from two rows gives 0.30000000000000004, not 0.3.
                this.Columns.Add("dblAmount", typeof(double));
            }
            
            public global::System.Data.DataColumn strNameColumn {
                get {
                    return this.Columns["strName"];
                }
            }
            
            /// <summary>
            /// Returns null, not an exception, if no column named dblAmount exists, because the
            /// string indexer of DataColumnCollection behaves that way.
            /// </summary>
            public global::System.Data.DataColumn dblAmountColumn {
                get {
                    return this.Columns["dblAmount"];
                }
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public spxSelectCompanyRegularChargesByCompanyRow this[int index] {
                get {
                    return ((spxSelectCompanyRegularChargesByCompanyRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row is detached until passed to Rows.Add, so Count does not change here.
            /// </summary>
            public spxSelectCompanyRegularChargesByCompanyRow NewspxSelectCompanyRegularChargesByCompanyRow() {
                return ((spxSelectCompanyRegularChargesByCompanyRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new spxSelectCompanyRegularChargesByCompanyRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(spxSelectCompanyRegularChargesByCompanyRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class spxSelectCompanyRegularChargesByCompanyRow : global::System.Data.DataRow {
            
            internal spxSelectCompanyRegularChargesByCompanyRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public string strName {
                get {
                    try {
                        return ((string)(this["strName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strName\' in table \'spxSelectCompanyRegularChargesByCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strName"] = value;
                }
            }
            
            /// <summary>
            /// Setting 12.5 stores a boxed double 12.5, and reading returns 12.5. A DBNull cell
            /// fails the cast and becomes StrongTypingException, so an unset amount throws rather
            /// than reading as 0.
            /// </summary>
            public double dblAmount {
                get {
                    try {
                        return ((double)(this["dblAmount"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblAmount\' in table \'spxSelectCompanyRegularChargesByCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dblAmount"] = value;
                }
            }
        }
    }
}
