/*
 * Holds rows of three string columns and one integer column in a typed table nested inside a
 * DataSet subclass, with a typed row to match. The table exposes each column as a DataColumn
 * property, found by name on every call, for sorting, filtering or binding, while the row
 * properties read and write the same column names. Rows are created through NewRowFromBuilder, so
 * casts to the typed row hold, and any property read that meets DBNull throws
 * StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxEmployeesForEmailP60ByCompany : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class spxSelectEmployeesForEmailP60ByCompanyDataTable : global::System.Data.TypedTableBase<spxSelectEmployeesForEmailP60ByCompanyRow> {
            
            /// <summary>
            /// Add order sets the ordinals, from strForenames at 0 through lngPayWM at 3; each
            /// column accepts DBNull by default and no key is declared.
            /// </summary>
            public spxSelectEmployeesForEmailP60ByCompanyDataTable() {
                this.TableName = "spxSelectEmployeesForEmailP60ByCompany";
                this.Columns.Add("strForenames", typeof(string));
                this.Columns.Add("strSurname", typeof(string));
                this.Columns.Add("strPayFrequency", typeof(string));
                this.Columns.Add("lngPayWM", typeof(int));
            }
            
            /// <summary>
            /// The lookup runs on each call and returns null rather than throwing if no column has
            /// this name, so a renamed column shows up only later as a null.
            /// </summary>
            public global::System.Data.DataColumn strForenamesColumn {
                get {
                    return this.Columns["strForenames"];
                }
            }
            
            public global::System.Data.DataColumn strSurnameColumn {
                get {
                    return this.Columns["strSurname"];
                }
            }
            
            public global::System.Data.DataColumn strPayFrequencyColumn {
                get {
                    return this.Columns["strPayFrequency"];
                }
            }
            
            /// <summary>
            /// Because this is an int column, it sorts and filters numerically, e.g. a DataView
            /// sort on it puts 9 before 12.
            /// </summary>
            public global::System.Data.DataColumn lngPayWMColumn {
                get {
                    return this.Columns["lngPayWM"];
                }
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Casts the row at index; index 4 in a four-row table throws from Rows, and a Deleted
            /// row is returned but its fields can't be read.
            /// </summary>
            public spxSelectEmployeesForEmailP60ByCompanyRow this[int index] {
                get {
                    return ((spxSelectEmployeesForEmailP60ByCompanyRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The new row stays detached until it is added with Rows.Add, so until then it isn't
            /// counted or indexed.
            /// </summary>
            public spxSelectEmployeesForEmailP60ByCompanyRow NewspxSelectEmployeesForEmailP60ByCompanyRow() {
                return ((spxSelectEmployeesForEmailP60ByCompanyRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Every row the table creates, through NewRow or a load, is built here, which keeps
            /// the casts in the indexer and NewspxSelectEmployeesForEmailP60ByCompanyRow valid.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new spxSelectEmployeesForEmailP60ByCompanyRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(spxSelectEmployeesForEmailP60ByCompanyRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class spxSelectEmployeesForEmailP60ByCompanyRow : global::System.Data.DataRow {
            
            internal spxSelectEmployeesForEmailP60ByCompanyRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// A DBNull forename fails the string cast and surfaces as StrongTypingException; an
            /// empty string is returned as it is.
            /// </summary>
            public string strForenames {
                get {
                    try {
                        return ((string)(this["strForenames"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strForenames\' in table \'spxSelectEmployeesForEmailP60ByCompany\' is DBNull.", e);
                    }
                }
                // Assigning through the DataRow indexer marks an Unchanged row as Modified and
                // raises the table's column-change events.
                set {
                    this["strForenames"] = value;
                }
            }
            
            public string strSurname {
                get {
                    try {
                        return ((string)(this["strSurname"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strSurname\' in table \'spxSelectEmployeesForEmailP60ByCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strSurname"] = value;
                }
            }
            
            public string strPayFrequency {
                get {
                    try {
                        return ((string)(this["strPayFrequency"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPayFrequency\' in table \'spxSelectEmployeesForEmailP60ByCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strPayFrequency"] = value;
                }
            }
            
            /// <summary>
            /// Returns the stored int, e.g. 12 comes back as 12; DBNull has no int form and throws
            /// StrongTypingException.
            /// </summary>
            public int lngPayWM {
                get {
                    try {
                        return ((int)(this["lngPayWM"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPayWM\' in table \'spxSelectEmployeesForEmailP60ByCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPayWM"] = value;
                }
            }
        }
    }
}
