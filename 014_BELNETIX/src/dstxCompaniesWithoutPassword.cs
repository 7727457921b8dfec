/*
 * Lists company rows in a typed table with two string columns, strCompanyName and strSection.
 * Besides the indexer and the typed row properties, the table exposes each column as a DataColumn,
 * so callers can index a row by column object instead of by name. Rows are all built by
 * NewRowFromBuilder, and the row properties cast the stored string and rethrow a DBNull as
 * StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxCompaniesWithoutPassword : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class spxSelectCompaniesWithoutPasswordDataTable : global::System.Data.TypedTableBase<spxSelectCompaniesWithoutPasswordRow> {
            
            /// <summary>
            /// strCompanyName takes ordinal 0 and strSection ordinal 1; both allow DBNull, so new
            /// rows start with DBNull.
            /// </summary>
            public spxSelectCompaniesWithoutPasswordDataTable() {
                this.TableName = "spxSelectCompaniesWithoutPassword";
                this.Columns.Add("strCompanyName", typeof(string));
                this.Columns.Add("strSection", typeof(string));
            }
            
            /// <summary>
            /// Looks the column up by name on each call; the returned DataColumn can then index a
            /// row directly, for example row[table.strCompanyNameColumn].
            /// </summary>
            public global::System.Data.DataColumn strCompanyNameColumn {
                get {
                    return this.Columns["strCompanyName"];
                }
            }
            
            /// <summary>
            /// Depends on the name strSection matching the name added in the constructor; if that
            /// name changes, this lookup finds no column.
            /// </summary>
            public global::System.Data.DataColumn strSectionColumn {
                get {
                    return this.Columns["strSection"];
                }
            }
            
            /// <summary>
            /// Includes deleted rows until AcceptChanges runs; 0 for an empty table.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Indexes outside 0 to Count - 1 throw from Rows.
            /// </summary>
            public spxSelectCompaniesWithoutPasswordRow this[int index] {
                get {
                    return ((spxSelectCompaniesWithoutPasswordRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The new row is detached and is not counted until it is added to Rows.
            /// </summary>
            public spxSelectCompaniesWithoutPasswordRow NewspxSelectCompaniesWithoutPasswordRow() {
                return ((spxSelectCompaniesWithoutPasswordRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new spxSelectCompaniesWithoutPasswordRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(spxSelectCompaniesWithoutPasswordRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class spxSelectCompaniesWithoutPasswordRow : global::System.Data.DataRow {
            
            internal spxSelectCompaniesWithoutPasswordRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public string strCompanyName {
                get {
                    try {
                        // The column's type is string, so only DBNull fails this cast; the catch
                        // wraps it with the column and table named.
                        return ((string)(this["strCompanyName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCompanyName\' in table \'spxSelectCompaniesWithoutPassword\' is DBNull.", e);
                    }
                }
                set {
                    this["strCompanyName"] = value;
                }
            }
            
            public string strSection {
                get {
                    try {
                        // A row with no section holds DBNull, so this read throws instead of
                        // returning null.
                        return ((string)(this["strSection"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strSection\' in table \'spxSelectCompaniesWithoutPassword\' is DBNull.", e);
                    }
                }
                set {
                    this["strSection"] = value;
                }
            }
        }
    }
}
