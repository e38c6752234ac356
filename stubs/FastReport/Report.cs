// Stands in for the FastReport .NET report engine (FastReport.Report, its PrintSettings, the
// PreviewControl and UIStyle). It renders no layout: Load reads the layout file, RegisterData keeps
// the tables by name, Prepare takes a copy of them, ShowPrepared shows that copy (one table per tab)
// in the attached PreviewControl or else in a preview window, Design shows the layout file's text,
// and Print, having no printer, appends the prepared tables as text to <layout name>.prn in the
// working folder.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using FastReport.Preview;

namespace FastReport
{
    public class Report : Component
    {
        readonly List<KeyValuePair<string, DataTable>> data = new List<KeyValuePair<string, DataTable>>();
        List<KeyValuePair<string, DataTable>> prepared;
        string layout = "";

        string fileName = "";
        public PreviewControl Preview { get; set; }
        public PrintSettings PrintSettings { get; } = new PrintSettings();

        // Loading a layout starts a new report: earlier data and output are dropped.
        public void Load(string fileName)
        {
            layout = File.ReadAllText(fileName);
            this.fileName = fileName;
            data.Clear();
            prepared = null;
        }

        public void RegisterData(DataTable data, string name)
        {
            this.data.RemoveAll(p => p.Key == name);
            this.data.Add(new KeyValuePair<string, DataTable>(name, data));
        }

        public bool Prepare()
        {
            prepared = new List<KeyValuePair<string, DataTable>>();
            foreach (var p in data)
            {
                var copy = p.Value?.Copy();
                copy?.AcceptChanges();
                prepared.Add(new KeyValuePair<string, DataTable>(p.Key, copy));
            }
            return true;
        }

        public void ShowPrepared()
        {
            var pages = prepared ?? new List<KeyValuePair<string, DataTable>>();
            if (Preview != null) { Preview.Show(pages); return; }
            using (var f = new Form { Text = Path.GetFileName(fileName), Width = 800, Height = 600 })
            {
                var p = new PreviewControl { Dock = DockStyle.Fill };
                f.Controls.Add(p);
                p.Show(pages);
                f.ShowDialog();
            }
        }

        public void Design()
        {
            using (var f = new Form { Text = Path.GetFileName(fileName), Width = 800, Height = 600 })
            {
                f.Controls.Add(new TextBox { Multiline = true, ReadOnly = true, ScrollBars = ScrollBars.Both, Dock = DockStyle.Fill, Text = layout });
                f.ShowDialog();
            }
        }

        public void Print()
        {
            if (prepared == null) Prepare();
            var sb = new StringBuilder();
            foreach (var p in prepared)
            {
                sb.AppendLine(p.Key);
                if (p.Value == null) continue;
                sb.AppendLine(string.Join("\t", p.Value.Columns.Cast<DataColumn>().Select(c => c.ColumnName)));
                foreach (DataRow r in p.Value.Rows) sb.AppendLine(string.Join("\t", r.ItemArray));
            }
            File.AppendAllText(Path.GetFileNameWithoutExtension(fileName) + ".prn", sb.ToString());
        }
    }

    public class PrintSettings
    {
        public bool ShowDialog { get; set; } = true;
    }
}

namespace FastReport.Preview
{
    // Shows each prepared table on its own tab, named as it was registered.
    public class PreviewControl : UserControl
    {
        readonly TabControl pages = new TabControl { Dock = DockStyle.Fill };
        public PreviewControl() { Controls.Add(pages); }
        public FastReport.Utils.UIStyle UIStyle { get; set; }

        internal void Show(List<KeyValuePair<string, DataTable>> tables)
        {
            pages.TabPages.Clear();
            foreach (var t in tables)
            {
                var page = new TabPage(t.Key);
                page.Controls.Add(new DataGridView { Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, DataSource = t.Value });
                pages.TabPages.Add(page);
            }
        }
    }
}

namespace FastReport.Utils
{
    public enum UIStyle { Office2003, Office2007Silver }
}
