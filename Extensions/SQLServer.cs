using System.Data;
using System.Data.SqlClient;

namespace System
{
    /// <summary>
    /// One connection to SQL Server, opened at the first command and closed by Dispose. Test and
    /// the executeNonQuery methods keep the last failure in SqlException instead of throwing;
    /// executeQuery throws.
    /// </summary>
    public class SQLServer : IDisposable
    {
        private SqlConnection cn;

        public SQLServer(string cs)
        {
            ConnectionString = cs;
        }

        public string ConnectionString { get; }

        public Exception SqlException { get; private set; }

        private SqlConnection Open()
        {
            if (cn == null) cn = new SqlConnection(ConnectionString);
            if (cn.State != ConnectionState.Open) cn.Open();
            return cn;
        }

        public bool Test()
        {
            try
            {
                Open();
                SqlException = null;
                return true;
            }
            catch (Exception ex)
            {
                SqlException = ex;
                return false;
            }
        }

        public DataTable executeQuery(string sql)
        {
            DataTable dt = new DataTable();
            using (SqlDataAdapter da = new SqlDataAdapter(new SqlCommand(sql, Open())))
            {
                da.Fill(dt);
            }
            return dt;
        }

        public bool executeNonQuery(string sql)
        {
            return NonQuery(sql, 30);
        }

        /// <summary>
        /// Without a time limit, for long commands (backup, shrink, drop).
        /// </summary>
        public bool executeNonQueryWT(string sql)
        {
            return NonQuery(sql, 0);
        }

        private bool NonQuery(string sql, int timeout)
        {
            try
            {
                using (SqlCommand cmd = new SqlCommand(sql, Open()))
                {
                    cmd.CommandTimeout = timeout;
                    cmd.ExecuteNonQuery();
                }
                SqlException = null;
                return true;
            }
            catch (Exception ex)
            {
                SqlException = ex;
                return false;
            }
        }

        /// <summary>
        /// Runs an insert and gives the identity it created, or 0 on failure.
        /// </summary>
        public int executeNonQueryGetID(string sql)
        {
            try
            {
                using (SqlCommand cmd = new SqlCommand(sql + Environment.NewLine + "SELECT CAST(SCOPE_IDENTITY() AS int);", Open()))
                {
                    object id = cmd.ExecuteScalar();
                    SqlException = null;
                    return id == null || id == DBNull.Value ? 0 : (int)id;
                }
            }
            catch (Exception ex)
            {
                SqlException = ex;
                return 0;
            }
        }

        /// <summary>
        /// The computer of the Data Source, without instance and port; ".", "(local)" and
        /// "localhost" give this computer's name.
        /// </summary>
        public static string getServerNameFromConnectionString(string cs)
        {
            string server = new SqlConnectionStringBuilder(cs).DataSource;
            if (server.StartsWith("tcp:", StringComparison.OrdinalIgnoreCase)) server = server.Substring(4);
            server = server.Split('\\', ',')[0].Trim();
            if (server == "." || server == "" || server.Equals("(local)", StringComparison.OrdinalIgnoreCase) || server.Equals("localhost", StringComparison.OrdinalIgnoreCase))
            {
                server = Environment.MachineName;
            }
            return server;
        }

        /// <summary>
        /// True when the server of the connection string is this computer.
        /// </summary>
        public static bool isServer(string cs)
        {
            try
            {
                return string.Equals(getServerNameFromConnectionString(cs), Environment.MachineName, StringComparison.OrdinalIgnoreCase);
            }
            catch (Exception)
            {
                return false;
            }
        }

        public void Dispose()
        {
            if (cn != null)
            {
                cn.Dispose();
                cn = null;
            }
        }
    }
}
