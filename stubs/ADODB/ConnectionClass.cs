// Stands in for the ADO COM Connection server (msado15 Connection CoClass) as a managed class.
namespace ADODB {
    using System;

    public class ConnectionClass : Connection {
        bool open;

        public string ConnectionString { get; set; }

        /// <summary>
        /// This stub only stores the string and sets a flag, ignoring UserID, Password and Options,
        /// unlike ADO, which connects with them.
        /// </summary>
        public void Open(string ConnectionString = "", string UserID = "", string Password = "", int Options = -1) {
            if (open) throw new InvalidOperationException("Operation is not allowed when the object is open.");
            if (ConnectionString != "") this.ConnectionString = ConnectionString;
            open = true;
        }

        public void Close() {
            if (!open) throw new InvalidOperationException("Operation is not allowed when the object is closed.");
            open = false;
        }

        public Recordset Execute(string CommandText, out object RecordsAffected, int Options = -1) { throw new NotImplementedException(); }
        public int BeginTrans() { throw new NotImplementedException(); }
        public void CommitTrans() { throw new NotImplementedException(); }
        public void RollbackTrans() { throw new NotImplementedException(); }
        public Recordset OpenSchema(SchemaEnum Schema, object Restrictions, object SchemaID) { throw new NotImplementedException(); }
        public void Cancel() { throw new NotImplementedException(); }
    }
}
