using System;
using System.Collections.Generic;
using System.Configuration;
using System.Data;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.ExceptionServices;
using System.Windows.Forms;
using Mono.Data.Sqlite;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace 临床路径.Tests
{
    /// <summary>
    /// What the form tests share: a new copy of the seed database for each test, the forms closed
    /// after it, and a user's clicks and answers to modal dialogs.
    /// </summary>
    public abstract class FormTest : IDisposable
    {
        static readonly string Database = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ConfigurationManager.AppSettings["PathDb"]);

        protected FormTest()
        {
            File.Delete(Database);
            Program.CreateDatabase();
        }

        public void Dispose()
        {
            foreach (Form f in Application.OpenForms.Cast<Form>().ToList())
                f.Dispose();
        }

        /// <summary>
        /// The rows of the query, with the values as @p0, @p1, ...
        /// </summary>
        protected static DataTable Select(string sql, params object[] values)
        {
            SqliteDataAdapter adapter = new SqliteDataAdapter(sql, "Data Source=" + Database);
            for (int i = 0; i < values.Length; i++)
                adapter.SelectCommand.Parameters.AddWithValue("@p" + i, values[i]);
            DataTable t = new DataTable();
            adapter.Fill(t);
            return t;
        }

        protected static T Find<T>(Control parent, string name) where T : Control
        {
            return (T)parent.Controls.Find(name, true).Single();
        }

        protected static void Press(Control parent, string button)
        {
            Find<Button>(parent, button).PerformClick();
            Application.DoEvents();
        }

        /// <summary>
        /// Runs the action; each modal dialog it opens goes, in turn, to the next answer. A failed
        /// answer or a dialog beyond them is closed and fails the test once the action is done.
        /// </summary>
        protected static void Answering(Action act, params Action<Form>[] answers)
        {
            Queue<Action<Form>> queue = new Queue<Action<Form>>(answers);
            List<Form> seen = Application.OpenForms.Cast<Form>().ToList();
            Exception error = null;
            using (Timer timer = new Timer { Interval = 50 })
            {
                timer.Tick += delegate
                {
                    Form dialog = Application.OpenForms.Cast<Form>().LastOrDefault(x => x.Modal && x.Visible && !seen.Contains(x));
                    if (dialog == null) return;
                    seen.Add(dialog);
                    try
                    {
                        if (queue.Count == 0) throw new InvalidOperationException("Unexpected dialog " + dialog.Text + " " + Message(dialog));
                        queue.Dequeue()(dialog);
                    }
                    catch (Exception e)
                    {
                        error = error ?? e;
                        dialog.Close();
                    }
                };
                timer.Start();
                act();
            }
            if (error != null) ExceptionDispatchInfo.Capture(error).Throw();
            Assert.Empty(queue);
        }

        /// <summary>
        /// The text of Mono's message box, which it draws itself from a field.
        /// </summary>
        protected static string Message(Form box)
        {
            FieldInfo text = box.GetType().GetField("msgbox_text", BindingFlags.Instance | BindingFlags.NonPublic);
            return text == null ? null : (string)text.GetValue(box);
        }

        protected static Action<Form> Reply(string text, DialogResult button = DialogResult.OK)
        {
            return box =>
            {
                Assert.Equal(text, Message(box));
                box.Controls.OfType<Button>().First(b => b.Text == button.ToString()).PerformClick();
            };
        }
    }
}
