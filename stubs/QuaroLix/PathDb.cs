// Stand-in for QuaroLix.Servers.PathDb, the data server client that cannot be had: it runs the same
// calls on the SQLite database that the setting PathDb beside the program names.
using System;
using System.Collections.Generic;
using System.Configuration;
using System.Data;
using System.IO;
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace QuaroLix.Servers
{
    public class PathDb : IDisposable
    {
        /// <summary>
        /// SQL Server's "if exists (select ...) begin ... end else begin ... end", which SQLite lacks.
        /// </summary>
        static readonly Regex IfExists = new Regex(@"^\s*if\s+exists\s*(\(.*?\))\s*begin(.*?)end\s*else\s*begin(.*)end\s*$", RegexOptions.IgnoreCase | RegexOptions.Singleline);

        SqliteConnection conn;

        public PathDb()
        {
            conn = new SqliteConnection("Data Source=" + Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ConfigurationManager.AppSettings["PathDb"]));
            conn.Open();
        }

        /// <summary>
        /// One DataTable per SELECT of the batch, in order.
        /// </summary>
        public DataSet ExecuteSelect(string sql)
        {
            DataSet ds = new DataSet();
            new SqliteDataAdapter(Command(sql)).Fill(ds);
            return ds;
        }

        /// <summary>
        /// Runs the batch. An "if exists" batch runs the branch that its select picks.
        /// </summary>
        public int ExecuteSqlCmd(string sql)
        {
            Match m = IfExists.Match(sql);
            if (m.Success)
                sql = Convert.ToInt64(Command("SELECT EXISTS " + m.Groups[1].Value).ExecuteScalar()) == 1 ? m.Groups[2].Value : m.Groups[3].Value;
            return Command(sql).ExecuteNonQuery();
        }

        /// <summary>
        /// Writes the added, changed and deleted rows of each table to the table of its TableName,
        /// finding changed and deleted rows by its PrimaryKey, all in one transaction.
        /// </summary>
        public void SaveData(DataSet ds)
        {
            using (SqliteTransaction tran = conn.BeginTransaction())
            {
                foreach (DataTable t in ds.Tables)
                    foreach (DataRow r in t.Rows)
                        if (r.RowState != DataRowState.Unchanged && r.RowState != DataRowState.Detached)
                            SaveRow(t, r);
                tran.Commit();
            }
        }

        void SaveRow(DataTable t, DataRow r)
        {
            SqliteCommand cmd = Command("");
            List<string> names = new List<string>(), values = new List<string>(), sets = new List<string>(), keys = new List<string>();
            if (r.RowState != DataRowState.Deleted)
                foreach (DataColumn c in t.Columns)
                {
                    cmd.Parameters.AddWithValue("@v" + c.Ordinal, r[c]);
                    names.Add("[" + c.ColumnName + "]");
                    values.Add("@v" + c.Ordinal);
                    sets.Add("[" + c.ColumnName + "]=@v" + c.Ordinal);
                }
            if (r.RowState != DataRowState.Added)
            {
                if (t.PrimaryKey.Length == 0) throw new InvalidOperationException(t.TableName + " has no PrimaryKey.");
                foreach (DataColumn c in t.PrimaryKey)
                {
                    cmd.Parameters.AddWithValue("@k" + c.Ordinal, r[c, DataRowVersion.Original]);
                    keys.Add("[" + c.ColumnName + "]=@k" + c.Ordinal);
                }
            }
            string where = " WHERE " + string.Join(" AND ", keys);
            if (r.RowState == DataRowState.Added)
                cmd.CommandText = "INSERT INTO [" + t.TableName + "] (" + string.Join(",", names) + ") VALUES (" + string.Join(",", values) + ")";
            else if (r.RowState == DataRowState.Modified)
                cmd.CommandText = "UPDATE [" + t.TableName + "] SET " + string.Join(",", sets) + where;
            else
                cmd.CommandText = "DELETE FROM [" + t.TableName + "]" + where;
            cmd.ExecuteNonQuery();
        }

        /// <summary>
        /// The patient's pathway run: 0 the patient (CPPatient, with the names it shows), 1 the
        /// pathway's stages, 2 the tips (unrun items flagged for a tip that are due), 3 the run rows
        /// with their stage's columns and an unticked sel.
        /// </summary>
        public DataSet GetCPClinicPathRun(int iDiagnoseId)
        {
            SqliteCommand cmd = Command(@"
SELECT p.*, CASE p.iSex WHEN 1 THEN '男' WHEN 2 THEN '女' END AS SexName,
       CASE p.iYearsUnit WHEN 2 THEN '月' WHEN 3 THEN '天' ELSE '岁' END AS YearsUnit,
       CAST(julianday(date('now', 'localtime')) - julianday(date(p.dInDate)) AS int) + 1 AS inHosDay, c.cPathName
  FROM CPPatient p LEFT JOIN CPDictClinicPath c ON c.iClinicPath = p.iClinicPath WHERE p.iDiagnoseId = @p0;
SELECT t.* FROM CPDictPathTime t JOIN CPPatient p ON p.iClinicPath = t.iClinicPath WHERE p.iDiagnoseId = @p0 ORDER BY t.iTime;
SELECT t.cTimeName, r.cItemName, r.dPlanDate, r.cRemark FROM CPClinicPathRun r JOIN CPDictPathTime t ON t.iTime = r.iTime
 WHERE r.iDiagnoseId = @p0 AND r.bTipFlag = 1 AND r.bRunFlag = 0 AND date(r.dPlanDate) <= date('now', 'localtime') ORDER BY r.dPlanDate;
SELECT r.*, 0 AS sel, t.cTimeName, t.iInDaysEnd, t.iInDaysStart, t.iOPDaysEnd, t.iOPDaysStart
  FROM CPClinicPathRun r JOIN CPDictPathTime t ON t.iTime = r.iTime WHERE r.iDiagnoseId = @p0", iDiagnoseId);
            DataSet ds = new DataSet();
            new SqliteDataAdapter(cmd).Fill(ds);
            ds.Tables[0].TableName = "CPPatient";
            return ds;
        }

        /// <summary>
        /// A command on this connection with the values as @p0, @p1, ...
        /// </summary>
        internal SqliteCommand Command(string sql, params object[] values)
        {
            SqliteCommand cmd = conn.CreateCommand();
            cmd.CommandText = sql;
            for (int i = 0; i < values.Length; i++)
                cmd.Parameters.AddWithValue("@p" + i, values[i]);
            return cmd;
        }

        public void Dispose()
        {
            conn.Dispose();
        }
    }
}
