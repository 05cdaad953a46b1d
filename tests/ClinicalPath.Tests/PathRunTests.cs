/*
 * Drives the doctor's and the nurse's pathway forms through their controls and checks what they
 * write to the database and show in their grids. Open starts a form as the program's start does.
 * Row, Menu, Press and Choose act on the form, and Answering from FormTest handles each modal
 * dialog in the order it opens. Run, Patient and Select then read back CPClinicPathRun and
 * CPPatient. The grid is reached by walking the control tree down to a GridControl and the single
 * DataGridView inside it, so the item and selection helpers read the bound DataRowView of each
 * shown row.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using DevExpress.XtraGrid;
using QuaroLix.Servers;
using Xunit;
using 临床路径.Dict;
using 临床路径.PathRun;

namespace 临床路径.Tests
{
    /// <summary>
    /// The doctor's and the nurse's pathway runs as the start opens them, on a new copy of the seed
    /// database, used as a user would: rows clicked, buttons and menu items pressed, and each modal
    /// dialog answered while it is open. Patient 1001 is on stage 12 (住院第2天), whose rows are
    /// 一级护理 and 术后观察切口 (nurse), 术前抗菌药物 and the key item 阑尾切除术 (doctor).
    /// </summary>
    public class PathRunTests : FormTest
    {
        /// <summary>
        /// The tab texts in order, as the seed gives them. After a postponement, the third test
        /// from the end expects "延迟2天" appended to the postponed ones.
        /// </summary>
        static readonly string[] Stages = { "住院第1天", "住院第2天（手术日）", "住院第3天（术后第1天）", "住院第4-5天（出院日）" };

        static Form Open(string form, int patient, bool tips = false)
        {
            // Every row of pubSystemSet is set to '0', the tip setting included. The tip test then
            // finds its check box unchecked, and no tip dialog opens while other tests run.
            // Passing tips=true keeps the seed values so the tip dialog can appear.
            if (!tips) Sql("UPDATE pubSystemSet SET cValue='0'");
            // The arguments are the form's key and the patient id as strings, as on a command
            // line. Show and DoEvents let the load handlers fill the tabs and grid before a test
            // reads them.
            Form f = Program.StartForm(new[] { form, patient.ToString() });
            f.Show();
            Application.DoEvents();
            return f;
        }

        static void Sql(string sql)
        {
            // Writes go through the program's own PathDb, while reads use FormTest.Select. The
            // using disposes the connection after each statement.
            using (PathDb db = new PathDb()) db.ExecuteSqlCmd(sql);
        }

        static DataRow Run(int iPathRun)
        {
            // Rows[0] throws when the id has no row, which fails the test at the lookup.
            return Select("SELECT * FROM CPClinicPathRun WHERE iPathRun=@p0", iPathRun).Rows[0];
        }

        static DataRow Patient(int iDiagnoseId)
        {
            return Select("SELECT * FROM CPPatient WHERE iDiagnoseId=@p0", iDiagnoseId).Rows[0];
        }

        static IEnumerable<Control> All(Control parent)
        {
            // Depth first, each control before its descendants, so First below finds the outermost
            // GridControl.
            return parent.Controls.Cast<Control>().SelectMany(c => new[] { c }.Concat(All(c)));
        }

        static DataGridView Grid(Control parent)
        {
            // Single throws if that GridControl holds no DataGridView or more than one.
            return All(parent).OfType<GridControl>().First().Controls.OfType<DataGridView>().Single();
        }

        static string[] Items(Control parent, Func<DataRowView, bool> which = null)
        {
            // Rows come in the grid's display order; a null filter keeps them all.
            return Grid(parent).Rows.Cast<DataGridViewRow>().Select(r => (DataRowView)r.DataBoundItem).Where(which ?? (r => true)).Select(r => r["cItemName"].ToString()).ToArray();
        }

        static string[] Selected(Form f)
        {
            // Only rows whose sel column converts to 1 count as ticked.
            return Items(f, r => Convert.ToInt32(r["sel"]) == 1);
        }

        /// <summary>
        /// The selection column shows on the editable stage only.
        /// </summary>
        static bool Editable(Form f)
        {
            return Grid(f).Columns.Cast<DataGridViewColumn>().Any(c => c.DataPropertyName == "sel");
        }

        /// <summary>
        /// Puts the mouse on the item's row of the shown stage, which focuses it; a left click then
        /// also clicks it.
        /// </summary>
        static void Row(Form f, string item, bool click = false)
        {
            DataGridView grid = Grid(f);
            // The item name must occur exactly once on the shown stage, or Single throws.
            DataGridViewRow row = grid.Rows.Cast<DataGridViewRow>().Single(r => ((DataRowView)r.DataBoundItem)["cItemName"].Equals(item));
            // Setting CurrentCell makes this the current row. The menu tests rely on it as the row
            // a command acts on.
            grid.CurrentCell = row.Cells[row.Cells.Count - 1];
            // OnMouseClick is protected, so it is called by reflection. It raises the grid's
            // MouseClick handlers for a left click without real input. The 0,0 position does not
            // choose the row; the current cell does.
            if (click) typeof(Control).GetMethod("OnMouseClick", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(grid, new object[] { new MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0) });
            Application.DoEvents();
        }

        static void Menu(Form f, string text)
        {
            // The item is clicked without opening the menu, so the handler sees the current row
            // set by Row.
            Grid(f).ContextMenuStrip.Items.OfType<ToolStripMenuItem>().Single(i => i.Text == text).PerformClick();
        }

        static void Choose(Control parent, string name, string text)
        {
            ComboBox cb = Find<ComboBox>(parent, name);
            // FindStringExact gives -1 for text that is not listed, and that clears the selection
            // rather than failing. The dialog's own validation then reports it.
            cb.SelectedIndex = cb.FindStringExact(text);
        }

        static string[] Choices(Control parent, string name)
        {
            ComboBox cb = Find<ComboBox>(parent, name);
            // GetItemText gives the text as displayed, honouring any DisplayMember.
            return cb.Items.Cast<object>().Select(cb.GetItemText).ToArray();
        }

        static void Wait(int ms)
        {
            // Messages are pumped every 10 ms, so the form's timers and Answering's 50 ms timer
            // can fire. Thread.Sleep alone would block them for the whole wait.
            for (DateTime end = DateTime.Now.AddMilliseconds(ms); DateTime.Now < end; Thread.Sleep(10))
                Application.DoEvents();
        }

        static Action<Form> Dialog<T>(Action<T> answer) where T : Form
        {
            // A dialog of another type fails the assertion inside Answering's tick, which closes
            // it and rethrows once the action ends.
            return d => answer(Assert.IsType<T>(d));
        }

        static Action<Form> Variation(string reason, string result)
        {
            // Pressing bt_ok here expects the dialog to close; a warning box it raised would be an
            // unexpected dialog.
            return Dialog<fmChangRun>(d =>
            {
                Choose(d, "cb_variation", reason);
                Choose(d, "cb_result", result);
                Press(d, "bt_ok");
            });
        }

        [Theory]
        [InlineData("doctor", 1001, "张伟", 1)]
        [InlineData("nurse", 1002, "刘芳", 0)]
        public void StartShowsThePatientAStageTabEachAndTheCurrentStageEditable(string form, int patient, string name, int current)
        {
            Form f = Open(form, patient);
            TabControl tabs = Find<TabControl>(f, "tabControl1");
            Assert.Equal(name, Find<TextBox>(f, "cPatName").Text);
            Assert.Equal(Stages, tabs.TabPages.Cast<TabPage>().Select(p => p.Text));
            Assert.Equal(current, tabs.SelectedIndex);
            Assert.Equal(4, Items(f).Length);
            Assert.True(Editable(f));
            // Picks the other of the first two tabs: 0 for the doctor, who is on tab 1, and 1 for
            // the nurse, who is on tab 0.
            tabs.SelectedIndex = 1 - current;
            Assert.Equal(4, Items(f).Length);
            Assert.False(Editable(f));
        }

        [Theory]
        [InlineData("doctor")]
        [InlineData("nurse")]
        public void AClickSelectsARowOfTheRunTypeAlreadySelectedOnly(string form)
        {
            Form f = Open(form, 1001);
            // The first tick sets the run type to the doctor's, so the click on the nurse row 一级护理
            // ticks nothing.
            Row(f, "术前抗菌药物", true);
            Row(f, "一级护理", true);
            Row(f, "阑尾切除术", true);
            Assert.Equal(new[] { "术前抗菌药物", "阑尾切除术" }, Selected(f));
            // A second click on a ticked row unticks it.
            Row(f, "术前抗菌药物", true);
            Assert.Equal(new[] { "阑尾切除术" }, Selected(f));
        }

        /// <summary>
        /// 全选 ticks the unrun rows of the shown stage of the first one's run type, as a click would.
        /// </summary>
        [Theory]
        [InlineData("doctor")]
        [InlineData("nurse")]
        public void SelectAllSelectsTheRowsOfTheTickedOrElseTheFirstRowsRunType(string form)
        {
            Form f = Open(form, 1001);
            // No row is ticked yet, so the type comes from the stage's rows and the doctor rows
            // get ticked.
            Find<RadioButton>(f, "rb_selectAll").Checked = true;
            Assert.Equal(new[] { "术前抗菌药物", "阑尾切除术" }, Selected(f));
            // A RadioButton raises CheckedChanged only on a change, so rb_selectAll must be left
            // before it is checked again. rb_selectNo clears the ticks, and rb_freeSelect lets the
            // click tick a nurse row.
            Find<RadioButton>(f, "rb_selectNo").Checked = true;
            Find<RadioButton>(f, "rb_freeSelect").Checked = true;
            Row(f, "一级护理", true);
            Find<RadioButton>(f, "rb_selectAll").Checked = true;
            Assert.Equal(new[] { "一级护理", "术后观察切口" }, Selected(f));
        }

        [Theory]
        [InlineData("doctor")]
        [InlineData("nurse")]
        public void RunRecordsTheChosenStaffOfTheRunTypeAtTheChosenTimeOfThePlannedDay(string form)
        {
            Form f = Open(form, 1001);
            Row(f, "一级护理", true);
            Row(f, "术后观察切口", true);
            string[] staff = null;
            Answering(() => Press(f, "bt_Run"), Dialog<fmRunStaff>(d =>
            {
                // The staff list is read before a choice is made, to show it offers only the staff
                // of the ticked rows' run type.
                staff = Choices(d, "cb_staff");
                Choose(d, "cb_staff", "陈静");
                d.UpDateTime.EditValue = DateTime.Today.AddDays(-3).AddHours(14.5);
                Press(d, "bt_ok");
            }), Reply("执行成功！"));
            Assert.Equal(new[] { "赵敏", "陈静" }, staff);
            foreach (int id in new[] { 100107, 100108 })
                Assert.Equal(new object[] { 1, 4, DateTime.Today.AddHours(14.5) }, new[] { Convert.ToInt32(Run(id)["bRunFlag"]), Convert.ToInt32(Run(id)["iRunOpId"]), Run(id)["dRunDate"] });
            Assert.Empty(Selected(f));
            // The grid shows the run date as yy-MM-dd HH:mm.
            Assert.Equal(DateTime.Today.ToString("yy-MM-dd") + " 14:30", Grid(f).Rows[0].Cells.Cast<DataGridViewCell>().Single(c => c.OwningColumn.DataPropertyName == "dRunDate").FormattedValue);
        }

        /// <summary>
        /// The patient keeps the status of one who left (60), and leaves the stages too (-100) when
        /// the variation was the stage's last open row.
        /// </summary>
        [Theory]
        [InlineData("doctor", false, 12)]
        [InlineData("nurse", false, 12)]
        [InlineData("doctor", true, -100)]
        [InlineData("nurse", true, -100)]
        public void AVariationThatLeavesThePathwayRecordsItOnRowsAndPatientAndCloses(string form, bool lastOpenRow, int editTime)
        {
            // Marks every stage-12 row but 100105 (术前抗菌药物) as run, so the variation below is on
            // the stage's last open row.
            if (lastOpenRow) Sql("UPDATE CPClinicPathRun SET bRunFlag=1 WHERE iTime=12 AND iPathRun<>100105");
            Form f = Open(form, 1001);
            Row(f, "术前抗菌药物", true);
            Answering(() => Press(f, "bt_var"), Dialog<fmChangRun>(d =>
            {
                Choose(d, "cb_variation", "患者要求");
                Find<TextBox>(d, "tb_variation").Text = "转外院";
                Choose(d, "cb_result", "终止");
                Find<CheckBox>(d, "cb_quit").Checked = true;
                Press(d, "bt_ok");
            }));
            // The form hides after the patient quits the pathway.
            Assert.False(f.Visible);
            DataRow r = Run(100105);
            Assert.Equal("1 1 2 转外院 3", string.Join(" ", Convert.ToInt32(r["bRunFlag"]), r["iRunOpId"], r["iVariation"], r["cVariation"], r["iVariationResult"]));
            DataRow p = Patient(1001);
            Assert.Equal("1 1 60 " + editTime, string.Join(" ", Convert.ToInt32(p["bQuitFlag"]), p["iQuitOp"], p["iStatus"], p["iEditTime"]));
        }

        [Theory]
        [InlineData("doctor")]
        [InlineData("nurse")]
        public void CompletingTheStageCarriesPostponedRowsIntoTheNextOneAndMovesThePatientOn(string form)
        {
            Form f = Open(form, 1001);
            Row(f, "一级护理", true);
            Row(f, "术后观察切口", true);
            // Postponing only the nurse rows leaves the doctor rows open, so the patient stays on
            // stage 12.
            Answering(() => Press(f, "bt_var"), Variation("病情变化", "延后执行"), Reply("执行成功！"));
            Assert.Equal(12, Convert.ToInt32(Patient(1001)["iEditTime"]));
            Row(f, "术前抗菌药物", true);
            Row(f, "阑尾切除术", true);
            // Running the last open rows completes the stage, which moves the patient to 13 with
            // status 40.
            Answering(() => Press(f, "bt_Run"), Dialog<fmRunStaff>(d => Press(d, "bt_ok")), Reply("执行成功！"));
            DataRow p = Patient(1001);
            Assert.Equal("13 40", p["iEditTime"] + " " + p["iStatus"]);
            // The carried copies are the stage-13 rows with variation result 4. Each is unrun,
            // planned one day after today's stage, and keeps the variation reason code 1.
            DataTable carried = Select("SELECT cItemName, bRunFlag, date(dPlanDate) AS d, iVariation FROM CPClinicPathRun WHERE iDiagnoseId=1001 AND iTime=13 AND iVariationResult=4 ORDER BY cItemName");
            Assert.Equal(new[] { "一级护理", "术后观察切口" }, carried.Select().Select(r => r["cItemName"]));
            Assert.All(carried.Select(), r => Assert.Equal("0 " + DateTime.Today.AddDays(1).ToString("yyyy-MM-dd") + " 1", Convert.ToInt32(r["bRunFlag"]) + " " + r["d"] + " " + r["iVariation"]));
            // The form switches to the next stage's tab and makes it editable.
            Assert.Equal(2, Find<TabControl>(f, "tabControl1").SelectedIndex);
            Assert.Equal(4, Items(f).Length);
            Assert.True(Editable(f));
        }

        [Theory]
        [InlineData("doctor")]
        [InlineData("nurse")]
        public void AStopEndsThePathwayOnItsStageWithNothingCarriedAndLocksEveryStage(string form)
        {
            Form f = Open(form, 1001);
            Row(f, "一级护理", true);
            Row(f, "术后观察切口", true);
            Answering(() => Press(f, "bt_var"), Variation("医疗原因", "延后执行"), Reply("执行成功！"));
            Row(f, "术前抗菌药物", true);
            Row(f, "阑尾切除术", true);
            // The stop comes while stage 12 is still incomplete, so no postponed copies are made
            // in stage 13.
            Answering(() => Press(f, "bt_var"), Variation("医疗原因", "终止"), Reply("执行成功！"));
            DataRow p = Patient(1001);
            Assert.Equal("-99 80", p["iEditTime"] + " " + p["iStatus"]);
            // Stage 13 holds two rows, with no copies of the postponed ones.
            Assert.Equal(2, Select("SELECT * FROM CPClinicPathRun WHERE iTime=13 AND iDiagnoseId=1001").Rows.Count);
            Assert.Equal(1, Find<TabControl>(f, "tabControl1").SelectedIndex);
            Assert.False(Editable(f));
            // A fresh form reads the stopped state from the database, so the lock is checked
            // beyond the first form's state in memory.
            Form again = Open(form, 1001);
            TabControl tabs = Find<TabControl>(again, "tabControl1");
            for (int i = 0; i < 4; i++)
            {
                tabs.SelectedIndex = i;
                Assert.False(Editable(again));
            }
        }

        [Theory]
        [InlineData("doctor")]
        [InlineData("nurse")]
        public void CancellingARunAsksForTheReasonAndKeepsIt(string form)
        {
            Form f = Open(form, 1001);
            // Tab 0 is the stage before the current one, where row 100101 was run in the seed.
            Find<TabControl>(f, "tabControl1").SelectedIndex = 0;
            Row(f, "询问病史及体格检查");
            Answering(() => Menu(f, "取消执行"), Dialog<fmCause>(d =>
            {
                // An empty reason gets a warning box. The nested Answering has its own timer and
                // list of seen forms, which already include fmCause, so only the warning reaches
                // it.
                Answering(() => Press(d, "bt_ok"), Reply("请输入取消原因！"));
                Find<TextBox>(d, "tb_cause").Text = "病史未问全";
                Press(d, "bt_ok");
            }), Reply("执行成功！"));
            DataRow r = Run(100101);
            // DBNull joins as an empty string, so the double spaces show that the operator and the
            // run date were cleared.
            Assert.Equal("0   病史未问全", string.Join(" ", Convert.ToInt32(r["bRunFlag"]), r["iRunOpId"], r["dRunDate"], r["cCause"]));
        }

        [Theory]
        [InlineData("doctor")]
        [InlineData("nurse")]
        public void RunAfterCancelRunsTheRowUnderTheMouse(string form)
        {
            Form f = Open(form, 1001);
            // No click, so nothing is ticked; the menu command uses the current row alone.
            Row(f, "术后观察切口");
            Answering(() => Menu(f, "取消后执行"), Dialog<fmRunStaff>(d => Press(d, "bt_ok")), Reply("执行成功！"));
            // Pressing OK without choosing records operator 3, and the other nurse row is left
            // unrun.
            Assert.Equal("1 3", Convert.ToInt32(Run(100108)["bRunFlag"]) + " " + Run(100108)["iRunOpId"]);
            Assert.Equal(0, Convert.ToInt32(Run(100107)["bRunFlag"]));
        }

        [Theory]
        [InlineData("doctor")]
        [InlineData("nurse")]
        public void TakingBackAKeyItemAsksFirstThenNeedsTheCodeOfStaffAllowedTo(string form)
        {
            Form f = Open(form, 1001);
            Row(f, "阑尾切除术");
            // Cancelling the key-item question ends the command with no further dialog.
            Answering(() => Menu(f, "取消执行"), Reply("此为关键项是否继续？", DialogResult.Cancel));
            Answering(() => Menu(f, "取消执行"), Reply("此为关键项是否继续？"), Dialog<fmCheckStaff>(d =>
            {
                Find<TextBox>(d, "tb_code").Text = "D001";
                // An entered code that is not allowed to cancel gets a warning, and the code
                // dialog stays open for a second try.
                Answering(() => Press(d, "bt_ok"), Reply("此工号不能取消执行！"));
                Find<TextBox>(d, "tb_code").Text = "K001";
                Press(d, "bt_ok");
            }), Reply("执行成功！"));
        }

        [Theory]
        [InlineData("doctor")]
        [InlineData("nurse")]
        public void PostponingThePlanMovesTheRowsFromTheFocusedRowsDayOn(string form)
        {
            Form f = Open(form, 1001);
            Row(f, "一级护理");
            Answering(() => Menu(f, "整体延后"), Dialog<fmYanChiDay>(d =>
            {
                Find<NumericUpDown>(d, "nu_days").Value = 2;
                Press(d, "bt_ok");
            }), Reply("执行成功！"));
            DataTable t = Select("SELECT iTime, min(date(dPlanDate)) AS d, min(iDays) AS i, max(iDays) AS j FROM CPClinicPathRun WHERE iDiagnoseId=1001 GROUP BY iTime ORDER BY iTime");
            // Stage 11 keeps yesterday's date and iDays 0. Stages 12 to 14, first planned today to
            // two days on, move by 2: stage 12 goes from today to today+2, and each gets iDays 2.
            Assert.Equal(new[] { -1, 2, 3, 4 }.Select(n => DateTime.Today.AddDays(n).ToString("yyyy-MM-dd") + (n < 0 ? " 0 0" : " 2 2")), t.Select().Select(r => r["d"] + " " + r["i"] + " " + r["j"]));
            Assert.Equal(new[] { Stages[0], Stages[1] + "延迟2天", Stages[2] + "延迟2天", Stages[3] + "延迟2天" }, Find<TabControl>(f, "tabControl1").TabPages.Cast<TabPage>().Select(p => p.Text));
        }

        /// <summary>
        /// A save on a stage that is not the one in progress leaves the patient on the stage in
        /// progress.
        /// </summary>
        [Theory]
        [InlineData("doctor")]
        [InlineData("nurse")]
        public void PostponingThePlanFromAnEarlierStageKeepsThePatientOnTheCurrentOne(string form)
        {
            // Completes stage 12 and puts the patient on 13, so tab 0 below is an earlier stage.
            Sql("UPDATE CPClinicPathRun SET bRunFlag=1 WHERE iTime=12; UPDATE CPPatient SET iEditTime=13 WHERE iDiagnoseId=1001");
            Form f = Open(form, 1001);
            Find<TabControl>(f, "tabControl1").SelectedIndex = 0;
            Row(f, "一级护理");
            Answering(() => Menu(f, "整体延后"), Dialog<fmYanChiDay>(d => Press(d, "bt_ok")), Reply("执行成功！"));
            DataRow p = Patient(1001);
            // The postponement leaves the patient on stage 13 with status 40.
            Assert.Equal("13 40", p["iEditTime"] + " " + p["iStatus"]);
        }

        [Theory]
        [InlineData("doctor")]
        [InlineData("nurse")]
        public void CancelThenVaryRecordsTheVariationOnTheRowUnderTheMouseOnly(string form)
        {
            Form f = Open(form, 1001);
            Row(f, "一级护理");
            string[] shown = null, results = null;
            Answering(() => Menu(f, "取消后变异"), Dialog<fmChangRun>(d =>
            {
                // The dialog lists only the focused row, even though nothing is ticked.
                shown = Find<ListBox>(d, "lb_items").Items.Cast<string>().ToArray();
                results = Choices(d, "cb_result");
                Choose(d, "cb_variation", "患者要求");
                // With a reason but no result, OK warns and the dialog stays open.
                Answering(() => Press(d, "bt_ok"), Reply("请选择变异原因和变异结果！"));
                Choose(d, "cb_result", "忽略");
                Press(d, "bt_ok");
            }), Reply("执行成功！"));
            Assert.Equal(new[] { "一级护理" }, shown);
            Assert.Equal(new[] { "延后执行", "忽略", "终止" }, results);
            DataRow r = Run(100107);
            Assert.Equal("1 1 2 2", string.Join(" ", Convert.ToInt32(r["bRunFlag"]), r["iRunOpId"], r["iVariation"], r["iVariationResult"]));
            // The other nurse row is left unrun.
            Assert.Equal(0, Convert.ToInt32(Run(100108)["bRunFlag"]));
        }

        [Theory]
        [InlineData("doctor")]
        [InlineData("nurse")]
        public void OnTheLastStageAVariationCannotPostpone(string form)
        {
            Form f = Open(form, 1001);
            // Tab 3 is the last stage; row 100112 is 出院宣教 there.
            Find<TabControl>(f, "tabControl1").SelectedIndex = 3;
            Row(f, "出院宣教");
            string[] results = null;
            Answering(() => Menu(f, "取消后变异"), Dialog<fmChangRun>(d =>
            {
                results = Choices(d, "cb_result");
                // Cancelling the dialog leaves the row unrun.
                Press(d, "bt_cancel");
            }));
            Assert.Equal(new[] { "忽略", "终止" }, results);
            Assert.Equal(0, Convert.ToInt32(Run(100112)["bRunFlag"]));
        }

        [Theory]
        [InlineData("doctor")]
        [InlineData("nurse")]
        public void TheTipsOfDueItemsShowOnce(string form)
        {
            string[] tips = null;
            Answering(() =>
            {
                // The form opens inside the action, so a tip dialog raised during load or by a
                // timer is answered. The 800 ms wait would catch a second tip as an unexpected
                // dialog.
                Open(form, 1001, true);
                Wait(800);
            }, Dialog<fmShowTip>(d =>
            {
                tips = Items(d);
                Press(d, "bt_close");
            }));
            // The tips are the doctor rows of the current stage.
            Assert.Equal(new[] { "术前抗菌药物", "阑尾切除术" }, tips);
        }

        [Theory]
        [InlineData("doctor")]
        [InlineData("nurse")]
        public void TheTipCheckBoxStoresTheSettingAndMakesItWhenMissing(string form)
        {
            Form f = Open(form, 1001);
            CheckBox tip = Find<CheckBox>(f, "db_showTip");
            // Unchecked because Open set every setting to '0'.
            Assert.False(tip.Checked);
            tip.Checked = true;
            Assert.Equal("1", QuaroLix.Clients.Dbs.Data.GetValueFromSystemSet("cp_ShowTip"));
            // With the settings table emptied, unchecking must insert the cp_ShowTip row with its
            // name and the value 0, not only update it.
            Sql("DELETE FROM pubSystemSet");
            tip.Checked = false;
            Assert.Equal("临床路径是否弹框提示 0", string.Join(" ", Select("SELECT cName, cValue FROM pubSystemSet WHERE cSystemCode='cp_ShowTip'").Rows[0].ItemArray));
        }
    }
}
