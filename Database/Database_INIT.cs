/*
 * Holds the connection string used by every INIFILE database call.
 */
namespace Database
{
    public static class Database_INIT
    {
        public static string connectionstring { get; set; }
    }
}
