using System;
using Mono.Data.Sqlite;

namespace RenraTro
{
    /// <summary>
    /// Opens a .ZAC design database (a SQLite file with table ZAC(Name, Content)) to check that it is one.
    /// </summary>
    public class DBS
    {
        private SqliteConnection cnn;

        public bool OpenDB(string path)
        {
            try
            {
                cnn = new SqliteConnection("Data Source=" + path + ";FailIfMissing=True");
                cnn.Open();
                // Opening alone reads nothing: the query fails unless the file is a database with a ZAC table.
                SqliteCommand cmd = new SqliteCommand("SELECT COUNT(*) FROM ZAC;", cnn);
                cmd.ExecuteScalar();
                cmd.Dispose();
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }

        public void CloseDB()
        {
            if (cnn != null)
            {
                cnn.Close();
                cnn = null;
            }
        }
    }
}
