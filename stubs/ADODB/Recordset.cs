// Stand-in for the ADO COM library (ADODB), which is not to be had here and needs COM. Only what the
// parts call: a Recordset that holds the rows of a query run through SqlClient (on the SQL Server
// stand-in), read forward or from either end and closed, with its fields read by name; and the Connection type
// that the entity layers declare.
using System;
using System.Data;
using System.Data.SqlClient;
using System.Runtime.CompilerServices;

namespace ADODB
{
    /// <summary>
    /// The rows of one query, held in memory as a client-side static cursor: RecordCount is known and
    /// the current row can move to either end.
    /// </summary>
    public class Recordset
    {
        private DataTable mtblRows = new DataTable();
        private int mintPosition;

        /// <summary>
        /// Runs the command, with its parameters, and holds its rows, the first one current.
        /// </summary>
        public void Open(SqlCommand vcmdSource)
        {
            using (SqlDataAdapter ladpAdapter = new SqlDataAdapter(vcmdSource))
            {
                DataTable ltblRows = new DataTable();
                ladpAdapter.Fill(ltblRows);
                mtblRows = ltblRows;
                mintPosition = 0;
                State = ObjectStateEnum.adStateOpen;
            }
        }

        public ObjectStateEnum State { get; private set; }

        /// <summary>
        /// Lets go of the rows; the recordset can be opened again.
        /// </summary>
        public void Close()
        {
            if (State == ObjectStateEnum.adStateClosed)
                throw new InvalidOperationException("Operation is not allowed when the object is closed.");
            mtblRows = new DataTable();
            State = ObjectStateEnum.adStateClosed;
        }

        public bool BOF => mtblRows.Rows.Count == 0 || mintPosition < 0;

        public bool EOF => mtblRows.Rows.Count == 0 || mintPosition >= mtblRows.Rows.Count;

        public int RecordCount => mtblRows.Rows.Count;

        public void MoveFirst() => mintPosition = 0;

        public void MoveLast() => mintPosition = mtblRows.Rows.Count - 1;

        public void MoveNext()
        {
            if (EOF)
                throw new InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.");
            mintPosition++;
        }

        public Fields Fields => new Fields(this);

        internal DataTable Rows => mtblRows;

        internal DataRow CurrentRow
        {
            get
            {
                if (BOF || EOF)
                    throw new InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.");
                return mtblRows.Rows[mintPosition];
            }
        }
    }

    /// <summary>
    /// The columns of a recordset, by name (any case).
    /// </summary>
    public class Fields
    {
        private readonly Recordset mrstOwner;

        internal Fields(Recordset vrstOwner)
        {
            mrstOwner = vrstOwner;
        }

        [IndexerName("Item")]
        public Field this[string vstrName]
        {
            get
            {
                DataColumn lcolColumn = mrstOwner.Rows.Columns[vstrName];
                if (lcolColumn == null)
                    throw new IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal: " + vstrName);
                return new Field(mrstOwner, lcolColumn);
            }
        }
    }

    /// <summary>
    /// One column of the current row; a database NULL reads as DBNull.
    /// </summary>
    public class Field
    {
        private readonly Recordset mrstOwner;
        private readonly DataColumn mcolColumn;

        internal Field(Recordset vrstOwner, DataColumn vcolColumn)
        {
            mrstOwner = vrstOwner;
            mcolColumn = vcolColumn;
        }

        public object Value => mrstOwner.CurrentRow[mcolColumn];
    }

    public enum ObjectStateEnum
    {
        adStateClosed = 0,
        adStateOpen = 1
    }

    /// <summary>
    /// ADO's connection object. The entity layers declare it beside their SqlClient connection and
    /// open nothing through it; their recordsets run on the SqlClient connection.
    /// </summary>
    public class Connection
    {
    }
}
