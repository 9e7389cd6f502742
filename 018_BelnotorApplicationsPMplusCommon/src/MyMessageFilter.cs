namespace Belnotor.Applications.PMplus.Common
{
    using System.Windows.Forms;

    /// <summary>
    /// Klasse zum Abfangen der ESC-Taste während der Funktionsausführung
    /// </summary>
    public class MyMessageFilter : IMessageFilter
    {
        #region private Felder

        /// <summary>
        /// LanguageKey
        /// </summary>
        private string m_languageKey = string.Empty;
        #endregion

        #region public Felder

        /// <summary>
        /// WM-Key
        /// </summary>
        public const int WM_KEYDOWN = 0x100;
        /// <summary>
        /// WM-Key-Canceled
        /// </summary>
        public bool bCanceled;
        #endregion

        /// <summary>
        /// Konstruktor
        /// </summary>
        /// <param name="languageKey">LanguageKey für Resource-Aufruf</param>
        public MyMessageFilter(string languageKey)
        {
            m_languageKey = languageKey;
        }

        #region public Methoden

        /// <summary>
        /// von der Klasse IMessageFilter überschriebene Methode
        /// </summary>
        /// <param name="m">Message</param>
        /// <returns>Nachricht gefunden</returns>
        public bool PreFilterMessage(ref Message m)
        {
            // Returning true consumes every key-down message while the filter is installed, not
            // only Escape.
            if (m.Msg == WM_KEYDOWN)
            {
                // Masking with Keys.KeyCode strips the modifier bits from the virtual-key code.
                Keys keyCode = (Keys)(int)m.WParam & Keys.KeyCode;
                if (m.Msg == WM_KEYDOWN && keyCode == Keys.Escape)
                {
                    // The shared language key is set so the question uses this filter's language.
                    Msg.LanguageKey = m_languageKey;
                    if (PMplus.Common.Msg.MsgBox(PMplus.Common.Msg.MessageType.Question, "1100", null) == DialogResult.Yes)
                    {
                        // The flag is only ever set here, so its owner must clear it before the
                        // next run.
                        bCanceled = true;
                    }
                }
                return true;
            }
            return false;
        }

        #endregion
    }
}
