/*
 * Stores and retrieves section/name/value settings as rows of the INIFILE table. It builds SQL
 * text by concatenation and runs it through SQLServer with the shared
 * Database_INIT.connectionstring. Each of read, create, update and delete opens its own
 * connection. update and delete need a positive ID, which create fills from the inserted row.
 * readValue loads every row and filters in memory, and writeValue uses it to choose between insert
 * and update.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;

namespace Database
{
    public class Database_INIFILE :IDisposable
    {
        private const string table = "INIFILE";

        public void Dispose()
        {
            GC.Collect();
        }

        public int ID { get; set; }
        public string Sezione { get; set; }
        public string Nome { get; set; }
        public string Valore { get; set; } = "";

        private string sselect()
        {
            return "select ID,Sezione,Nome,Valore from " + table;
        }

        private string sinsert()
        {
            return "insert into [" + table + "](Sezione,Nome,Valore) values ('" +
                Sezione.ParseAccent() + "','" + Nome.ParseAccent() + "','" + this.Valore.ParseAccent() + "');";
        }

        private string supdate()
        {
            // Only Valore is written, with single quotes doubled; a null Valore is stored as an
            // empty string.
            return "update [" + table + "] set Valore='" + (Valore ?? "").Replace("'", "''") + "' where id=" + ID.ToString();
        }

        private string sdelete()
        {
            return "delete from [" + table + "] where id=" + ID.ToString();
        }

        public List<Database_INIFILE> read()
        {
            using (SQLServer sq = new SQLServer(Database_INIT.connectionstring))
            {
                return sq.executeQuery(sselect()).ConvertToList<Database_INIFILE>();
            }
        }

        public bool create()
        {
            using (SQLServer sq = new SQLServer(Database_INIT.connectionstring))
            {
                // The returned ID is kept on the object, so later update or delete calls target
                // this row.
                this.ID = sq.executeNonQueryGetID(sinsert());
                return ID > 0;
            }
        }

        public bool update()
        {
            // Without a positive ID, no connection is opened and the result is false.
            if (this.ID > 0) using (SQLServer sq = new SQLServer(Database_INIT.connectionstring))
            {
                return sq.executeNonQuery(supdate());
            }
            else
            {
                return false;
            }
        }

        public bool delete()
        {
            if (this.ID > 0) using (SQLServer sq = new SQLServer(Database_INIT.connectionstring))
                {
                    return sq.executeNonQuery(sdelete());
                }
            else
            {
                return false;
            }
        }

        public static Database_INIFILE readValue(string sezione, string nome, Database_INIFILE valoredef = null)
        {
            using (Database_INIFILE ini = new Database_INIFILE())
            {
                // Every call reads the whole table; matching is exact string equality and keeps
                // the first hit.
                var tab = ini.read().Where(x => x.Sezione == sezione && x.Nome == nome).FirstOrDefault();
                if (tab == null)
                {
                    if(valoredef == null)
                        return new Database_INIFILE();
                    return valoredef;
                }
                return tab;
            }
        }

        public static bool writeValue(string sezione, string nome, string valore,Database_INIFILE valoredef=null)
        {
            using (Database_INIFILE ini = new Database_INIFILE())
            {
                ini.Sezione = sezione;
                ini.Nome = nome;
                ini.Valore = valore;
                var tab = readValue(sezione, nome,valoredef);
                // When no row matches, readValue returns valoredef itself, so a valoredef with ID
                // 5 leads to an update of row 5 instead of an insert.
                if (tab == null || tab.ID == 0)
                {
                    if(valoredef!=null)
                    {
                        // Fields were already set from the arguments, so valoredef only fills
                        // those passed as null.
                        ini.Sezione = sezione ?? valoredef.Sezione;
                        ini.Nome = nome ?? valoredef.Nome;
                        ini.Valore = valore ?? valoredef.Valore;
                    }
                    return ini.create();
                }
                ini.ID = tab.ID;
                return ini.update();
            }
        }



    }
}
