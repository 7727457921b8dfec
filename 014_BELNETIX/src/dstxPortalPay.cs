/*
 * Holds pay rows as a typed DataSet whose constructor names the set and attaches one table, so the
 * vwPortalPay property returns that table as soon as the set exists. The table fixes ten columns
 * of int, DateTime and double. The row class gives typed get and set access to the pay key and the
 * employee key, and throws StrongTypingException when a read meets DBNull.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxPortalPay : global::System.Data.DataSet {
        
        public dstxPortalPay() {
            this.DataSetName = "dstxPortalPay";
            // Adding the table here is what lets the vwPortalPay lookup below find it; the table's
            // constructor has already set the name used for that lookup.
            this.Tables.Add(new vwPortalPayDataTable());
        }
        
        public vwPortalPayDataTable vwPortalPay {
            get {
                // Looks the table up by name, so the string must equal the TableName set in
                // vwPortalPayDataTable; with no match the collection returns null and the cast
                // passes that null on.
                return ((vwPortalPayDataTable)(this.Tables["vwPortalPay"]));
            }
        }
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPortalPayDataTable : global::System.Data.TypedTableBase<vwPortalPayRow> {
            
            public vwPortalPayDataTable() {
                this.TableName = "vwPortalPay";
                this.Columns.Add("lngPKPay", typeof(int));
                this.Columns.Add("lngFKEmployee", typeof(int));
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngFKLUPayFrequency", typeof(int));
                this.Columns.Add("lngTaxWM", typeof(int));
                this.Columns.Add("lngPayWM", typeof(int));
                // Typed as DateTime, so the row indexer converts values stored here to DateTime
                // and throws on values it cannot convert.
                this.Columns.Add("dtmPayDate", typeof(global::System.DateTime));
                this.Columns.Add("lngPayStatus", typeof(int));
                // Both pay amounts are double columns; in a row where either is never set it holds
                // DBNull.
                this.Columns.Add("dblGrossPay", typeof(double));
                this.Columns.Add("dblNetPay", typeof(double));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public vwPortalPayRow this[int index] {
                get {
                    return ((vwPortalPayRow)(this.Rows[index]));
                }
            }
            
            public vwPortalPayRow NewvwPortalPayRow() {
                return ((vwPortalPayRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPortalPayRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwPortalPayRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPortalPayRow : global::System.Data.DataRow {
            
            internal vwPortalPayRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKPay {
                get {
                    try {
                        // Unboxes the stored int; DBNull from an unset column fails the cast and
                        // is rethrown below with the column and table named.
                        return ((int)(this["lngPKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKPay\' in table \'vwPortalPay\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKPay"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'vwPortalPay\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
        }
    }
}
