using System;
using System.Data;
using QuaroLix.Servers;
using Xunit;

namespace 临床路径.Tests
{
    /// <summary>
    /// The program's start on the database it makes from ClinicalPath.sql (new for each test).
    /// </summary>
    public class ProgramTests : FormTest
    {
        /// <summary>
        /// The seed patient's run loads as the run forms read it, a run row saved as they save it
        /// stays, and a second start keeps the database.
        /// </summary>
        [Fact]
        public void FirstStartMakesTheDatabaseOfThePathwayRun()
        {
            DataSet run;
            using (PathDb db = new PathDb())
                run = db.GetCPClinicPathRun(1001);
            DataRow patient = run.Tables["CPPatient"].Rows[0];
            Assert.Equal("张伟 男 急性单纯性阑尾炎临床路径 12", patient["cPatientName"] + " " + patient["SexName"] + " " + patient["cPathName"] + " " + patient["iEditTime"]);
            Assert.Equal(4, run.Tables[1].Rows.Count);
            Assert.Equal(2, run.Tables[2].Rows.Count);
            DataRow[] stage = run.Tables[3].Select("iTime=12 and bRunFlag=0 and sel=0", "iPathRunType");
            Assert.Equal(new object[] { 1, 2 }, new object[] { stage[0]["iPathRunType"], stage[stage.Length - 1]["iPathRunType"] });

            stage[0]["bRunFlag"] = 1;
            stage[0]["dRunDate"] = DateTime.Now;
            DataTable save = run.Tables[3].Copy();
            foreach (string column in new[] { "sel", "cTimeName", "iInDaysEnd", "iInDaysStart", "iOPDaysEnd", "iOPDaysStart" })
                save.Columns.Remove(column);
            DataSet changes = new DataSet();
            changes.Merge(save.GetChanges());
            changes.Tables[0].TableName = "CPClinicPathRun";
            changes.Tables[0].PrimaryKey = new[] { changes.Tables[0].Columns["iPathRun"] };
            using (PathDb db = new PathDb())
                db.SaveData(changes);

            Program.CreateDatabase();
            using (PathDb db = new PathDb())
                Assert.Single(db.GetCPClinicPathRun(1001).Tables[3].Select("iPathRun=" + stage[0]["iPathRun"] + " and bRunFlag=1"));
        }
    }
}
