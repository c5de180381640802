/*
 * Keeps every logged line in `_history` and shows lines in a list box, with a counter label beside
 * it. `AddLog` appends one line. `AtualizarLog` rebuilds the whole list box from the history, and
 * it runs whenever the checkbox changes. When the checkbox is checked, the list shows only lines
 * that pass `IsValid`. Both methods lock `_history`, so a rebuild and an append never interleave
 * on the list.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace CatenaryPlot
{
    public partial class Frm_CommLog : Form
    {

        /// <summary>
        /// Holds every line ever passed to `AddLog`, whatever the filter state, so turning the
        /// filter off can show lines that were hidden.
        /// </summary>
        private List<string> _history = new List<string>();
        private int _filteredCount;

        public Frm_CommLog()
        {
            InitializeComponent();
        }

        /// <summary>
        /// With the filter checked, the line goes only into the history and the counter changes;
        /// the list box stays as it is until `AtualizarLog` runs again.
        /// </summary>
        public void AddLog(string String1)
        {
            lock (_history)
            {
                // Atualiza o histórico
                _history.Add(String1);

                // Verifica o filtro
                if (checkBox1.Checked)
                {
                    // The counter shown is the list box's current item count plus one, e.g. 7
                    // visible items show "8".
                    _filteredCount = lbx_conscreen.Items.Count;
                    _filteredCount++;
                    lbl_counter.Text = (_filteredCount).ToString();
                    return;
                }

                // Atualiza o ListBox
                lbx_conscreen.Items.Add(String1);
                // Scrolls so the last item is visible: a 549 px box with 15 px items holds 36
                // rows, so 100 items give TopIndex 64.
                lbx_conscreen.TopIndex = Math.Max(0, lbx_conscreen.Items.Count - lbx_conscreen.DisplayRectangle.Height / lbx_conscreen.ItemHeight);

                // Atualiza o contador
                _filteredCount = lbx_conscreen.Items.Count;
                lbl_counter.Text = _filteredCount.ToString();
            }
        }

        private void AtualizarLog()
        {
            lock (_history)
            {
                lbx_conscreen.Items.Clear();

                if (checkBox1.Checked)
                {
                    // Exibe apenas strings respeitando o filtro
                    foreach (var item in _history.FindAll(IsValid))
                    {
                        lbx_conscreen.Items.Add(item);
                    }
                    _filteredCount = lbx_conscreen.Items.Count;
                }
                else
                {
                    // Exibe tudo
                    foreach (var item in _history)
                    {
                        lbx_conscreen.Items.Add(item);
                    }
                    _filteredCount = _history.Count;
                }

                lbx_conscreen.TopIndex = Math.Max(0, lbx_conscreen.Items.Count - lbx_conscreen.DisplayRectangle.Height / lbx_conscreen.ItemHeight);
                lbl_counter.Text = _filteredCount.ToString();
            }
        }

        private void checkBox1_CheckedChanged(object sender, EventArgs e)
        {
          AtualizarLog();
        }
        /// <summary>
        /// Returns false only when a line contains both "K" and "Connecting" (case-sensitive), so a
        /// line such as "Connecting " passes.
        /// </summary>
        private bool IsValid(string log)
        {
            // Exemplo de critérios de validação:
            return !log.Contains("K") || !log.Contains("Connecting");
        }

    }
}
