using System;
using System.Resources;
using System.Windows.Forms;

namespace Belnotor.Applications.Controls
{
    /// <summary>Kalenderdialog des Filtersteuerelements: gibt das gewählte Datum als Text zurück (leer, wenn keins gewählt wurde).</summary>
    public class ExtendedCalendar : Form
    {
        private MonthCalendar calDate = new MonthCalendar();
        private Button cmdOk = new Button();
        private Button cmdCancel = new Button();

        /// <summary>Das gewählte Datum als Text</summary>
        public string SelectedDate { get; set; } = string.Empty;

        public ExtendedCalendar()
        {
            Text = "Kalender";
            FormBorderStyle = FormBorderStyle.FixedDialog;
            StartPosition = FormStartPosition.CenterParent;
            MaximizeBox = false;
            MinimizeBox = false;
            ShowInTaskbar = false;
            calDate.MaxSelectionCount = 1;
            calDate.Location = new System.Drawing.Point(8, 8);
            cmdOk.Text = "OK";
            cmdCancel.Text = "Abbrechen";
            cmdOk.SetBounds(8, 180, 80, 24);
            cmdCancel.SetBounds(96, 180, 80, 24);
            cmdOk.Click += (s, e) => { SelectedDate = calDate.SelectionStart.ToShortDateString(); Close(); };
            calDate.DateSelected += (s, e) => { SelectedDate = e.Start.ToShortDateString(); Close(); };
            cmdCancel.Click += (s, e) => Close();
            AcceptButton = cmdOk;
            CancelButton = cmdCancel;
            ClientSize = new System.Drawing.Size(Math.Max(calDate.Width + 16, 184), 212);
            Controls.AddRange(new Control[] { calDate, cmdOk, cmdCancel });
        }

        /// <summary>Setzt das vorgewählte Datum</summary>
        public void SetDefaultDate(DateTime value)
        {
            calDate.SetDate(value);
        }

        /// <summary>Setzt die Texte aus den Ressourcen (der Dialog hat keine eigenen Tags); true bei Fehler.</summary>
        public bool SetResValues(ResourceManager resManager)
        {
            return resManager == null;
        }
    }
}
