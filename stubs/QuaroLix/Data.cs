// Stand-in for QuaroLix.Clients.Dbs.Data, the client's data helper that cannot be had: lookup tables
// and system settings from the SQLite database, the operator and department from the settings file.
using System.Collections.Generic;
using System.Configuration;
using System.Data;
using QuaroLix.Clients.Commons;
using QuaroLix.Servers;

namespace QuaroLix.Clients.Dbs
{
    public static class Data
    {
        static readonly Dictionary<string, DataTable> tables = new Dictionary<string, DataTable>();

        /// <summary>
        /// The signed-in operator, the setting OPID.
        /// </summary>
        public static int OPID = Common.ToInt(ConfigurationManager.AppSettings["OPID"]);

        /// <summary>
        /// The operator's department, the setting CurrentDeptId.
        /// </summary>
        public static int CurrentDeptId = Common.ToInt(ConfigurationManager.AppSettings["CurrentDeptId"]);

        /// <summary>
        /// A new view over the lookup table of that name, which is read once and again when
        /// bRefresh is set.
        /// </summary>
        public static DataView GetDataView(string name, bool bRefresh = false)
        {
            DataTable table;
            if (bRefresh || !tables.TryGetValue(name, out table))
                using (PathDb db = new PathDb())
                    tables[name] = table = db.ExecuteSelect("SELECT * FROM [" + name + "]").Tables[0];
            return new DataView(table);
        }

        /// <summary>
        /// The value of a pubSystemSet row, or "" when there is none.
        /// </summary>
        public static string GetValueFromSystemSet(string cSystemCode)
        {
            using (PathDb db = new PathDb())
                return System.Convert.ToString(db.Command("SELECT cValue FROM pubSystemSet WHERE cSystemCode = @p0", cSystemCode).ExecuteScalar());
        }
    }
}
