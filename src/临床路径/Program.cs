using System;
using System.Data;
using System.IO;
using System.Windows.Forms;
using QuaroLix.Clients.Dbs;
using QuaroLix.Servers;

namespace 临床路径
{
    /// <summary>
    /// Opens the form that the command line names, on the database that the setting PathDb names.
    /// </summary>
    static class Program
    {
        [STAThread]
        static void Main(string[] args)
        {
            Application.EnableVisualStyles();
            CreateDatabase();
            Form form = StartForm(args);
            if (form != null) Application.Run(form);
        }

        internal static Form StartForm(string[] args)
        {
            switch (args.Length > 0 ? args[0] : "")
            {
                case "doctor": return new PathRun.fmPathDoctorRun { iDiagnseId = int.Parse(args[1]) };
                case "nurse": return new PathRun.fmPathNurseRun { iDiagnseId = int.Parse(args[1]) };
                case "items": return new Dict.fmPathItemVSAdviceItem();
                case "drugs":
                    {
                        DataRow dr;
                        int id = int.Parse(args[1]);
                        DataSet ds = PathTimes(id, out dr);
                        return new Dict.fmzPathDictAddItems(id, ds, dr);
                    }
                default:
                    return null;
            }
        }

        /// <summary>
        /// Fills a new database, as a missing file gives, from ClinicalPath.sql beside the program.
        /// </summary>
        internal static void CreateDatabase()
        {
            using (PathDb db = new PathDb())
                if (db.ExecuteSelect("SELECT name FROM sqlite_master").Tables[0].Rows.Count == 0)
                    db.ExecuteSqlCmd(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ClinicalPath.sql")));
        }

        /// <summary>
        /// The pathway's stages in order, as the first table of a DataSet, and its row: what
        /// fmzPathDictAddItems takes with the pathway's id.
        /// </summary>
        internal static DataSet PathTimes(int iClinicPath, out DataRow drPath)
        {
            DataView path = Data.GetDataView("CPDictClinicPath");
            path.RowFilter = "iClinicPath=" + iClinicPath;
            drPath = path[0].Row;
            DataView times = Data.GetDataView("CPDictPathTime");
            times.RowFilter = "iClinicPath=" + iClinicPath;
            times.Sort = "iTime";
            DataSet dsPathTime = new DataSet();
            dsPathTime.Tables.Add(times.ToTable());
            return dsPathTime;
        }
    }
}
