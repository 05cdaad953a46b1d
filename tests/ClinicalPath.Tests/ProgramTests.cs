using QuaroLix.Servers;
using Xunit;

namespace 临床路径.Tests
{
    /// <summary>
    /// The first start fills the new database from ClinicalPath.sql; a second keeps what it holds.
    /// </summary>
    public class ProgramTests : FormTest
    {
        [Fact]
        public void FirstStartMakesTheDatabaseASecondKeepsItsData()
        {
            Assert.Equal(2, Select("SELECT * FROM CPPatient").Rows.Count);
            using (PathDb db = new PathDb())
                db.ExecuteSqlCmd("DELETE FROM CPPatient");
            Program.CreateDatabase();
            Assert.Empty(Select("SELECT * FROM CPPatient").Rows);
        }
    }
}
