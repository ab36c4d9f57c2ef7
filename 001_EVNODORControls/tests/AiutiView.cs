using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using EVNODOR.Controls.DAL.Model;
using Xunit;

// Tests run one at a time: the forms, the message boxes and the rows they type are shared.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace EVNODOR.Controls.Tests
{
    /// <summary>
    /// Answers the message boxes that open while it lives (made on the test's thread, as the VB
    /// tests' RispostaMessaggi): records each text in Testi and clicks the next of the answers
    /// given, else the first button (OK/Yes).
    /// </summary>
    internal sealed class RispostaMessaggi : IDisposable
    {
        public readonly List<string> Testi = new List<string>();
        private readonly Queue<DialogResult> risposte;
        private readonly Timer timer = new Timer { Interval = 100 };

        public RispostaMessaggi(params DialogResult[] risposte)
        {
            this.risposte = new Queue<DialogResult>(risposte);
            timer.Tick += delegate
            {
                foreach (Form frm in Application.OpenForms.Cast<Form>().ToList())
                {
                    if (frm.GetType().Name != "MessageBoxForm" || frm.DialogResult != DialogResult.None) continue;
                    Testi.Add((string)Campo(frm, "msgbox_text"));
                    // Mono's buttons read as the names of their DialogResult ("OK", "Yes", "No", ...).
                    var bottoni = ((Button[])Campo(frm, "buttons")).Where(b => b != null).ToList();
                    string risposta = this.risposte.Count > 0 ? this.risposte.Dequeue().ToString() : bottoni[0].Text;
                    bottoni.First(b => b.Text == risposta).PerformClick();
                }
            };
            timer.Start();
        }

        private static object Campo(Form frm, string nome)
        {
            return frm.GetType().GetField(nome, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(frm);
        }

        public void Dispose()
        {
            timer.Dispose();
        }
    }

    /// <summary>What the View tests share: the database, and the handlers a click on a grid runs.</summary>
    public abstract class TestView : IDisposable
    {
        protected readonly PMDataModel db = SondaggiRepositoryTests.BancaDati();

        /// <summary>Runs an event handler of the form, as the user's click does.</summary>
        protected static void Chiama(Form frm, string metodo)
        {
            frm.GetType().GetMethod(metodo, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(frm, new object[] { null, EventArgs.Empty });
        }

        /// <summary>Makes current the first grid row whose column holds the value, as a click on it does.</summary>
        protected static void Seleziona(DataGridView grd, string colonna, object valore)
        {
            grd.CurrentCell = grd.Rows.Cast<DataGridViewRow>().First(r => Equals(r.Cells[colonna].Value, valore)).Cells[colonna];
        }

        /// <summary>The value of the first column of the single row the SQL reads ({0}, {1}, ... are the values).</summary>
        protected T Valore<T>(string sql, params object[] valori)
        {
            return db.ExecuteStoreQuery<T>(sql, valori).Single();
        }

        public virtual void Dispose()
        {
            foreach (Form frm in Application.OpenForms.Cast<Form>().ToList())
                frm.Close();
            db.Dispose();
        }
    }
}
