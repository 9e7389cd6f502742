using System;
using System.Collections.Generic;

using System.Windows.Forms;
using System.Resources;

namespace Belnotor.Applications.Controls
{
    /// <summary>
    /// Shows MessageBox dialogs whose caption and text come from resource tags. Placeholders #1, #2
    /// ... are filled from ReplaceList.
    /// </summary>
    public class ExtendedMessageBox
    {
        public enum MessageType
        {
            Error,
            Info,
            Warning,
            Question,
            Stop
        }

        private string m_txtCaption = string.Empty;
        private string m_txtText = string.Empty;
        private MessageBoxButtons m_msgButtons;

        private List<string> m_replaceList;

        /// <summary>
        /// Caption für MessageBox ohne Sprachdatei-Tag angeben
        /// </summary>
        public string CaptionText
        {
            get { return m_txtCaption; }
            set { m_txtCaption = value; }
        }

        /// <summary>
        /// Text für MessageBox ohne Sprachdatei-Tag angeben
        /// </summary>
        public string MessageText
        {
            get { return m_txtText; }
            set { m_txtText = value; }
        }

        /// <summary>
        /// Liste im die Platzhalter für MessageBox ersetzt werden sollen (#1, #2, #3 ...)
        /// </summary>
        public List<string> ReplaceList
        {
            get { return m_replaceList; }
            set { m_replaceList = value; }
        }

        /// <summary>
        /// Alleiniger Platzhaltertext für MessageBox setzen (#1 wird immer ersetzt)
        /// </summary>
        public string ReplaceValue
        {
            set
            {
                // Replaces any earlier list, so only #1 is filled.
                m_replaceList = new List<string>();
                m_replaceList.Add(value);
            }
        }

        public ExtendedMessageBox()
        { }

        /// <summary>
        /// Ressourcenmanager initialisieren
        /// </summary>
        /// <param name="resManager"></param>
        public ExtendedMessageBox(System.Resources.ResourceManager resManager)
        {
            Common.ResManager = resManager;
        }

        /// <summary>
        /// MessageBox mit Int32-Tag aufrufen
        /// </summary>
        /// <param name="msgType"></param>
        /// <param name="msgTag"></param>
        /// <returns></returns>
        public DialogResult MsgBox(MessageType msgType, int msgTag)
        {
            // The numeric tag is looked up as its decimal string.
            return MsgBox(msgType, msgTag.ToString());
        }

        /// <summary>
        /// MessageBox mit Int32-Tag aufrufen
        /// </summary>
        /// <param name="msgType"></param>
        /// <param name="msgTag"></param>
        /// <param name="msgButtons"></param>
        /// <returns></returns>
        public DialogResult MsgBox(MessageType msgType, int msgTag, MessageBoxButtons msgButtons)
        {
            return MsgBox(msgType, msgTag.ToString(), msgButtons);
        }

        /// <summary>
        /// MessageBox mit String-Tag aufrufen
        /// </summary>
        /// <param name="msgType"></param>
        /// <param name="msgTag"></param>
        /// <returns></returns>
        public DialogResult MsgBox(MessageType msgType, string msgTag)
        {
            return MsgBox(msgType, msgTag, true, false);
        }

        /// <summary>
        /// MessageBox mit String-Tag aufrufen
        /// </summary>
        /// <param name="msgType"></param>
        /// <param name="msgTag"></param>
        /// <param name="msgButtons"></param>
        /// <returns></returns>
        public DialogResult MsgBox(MessageType msgType, string msgTag, MessageBoxButtons msgButtons)
        {
            // Stored in a field; it stays in effect for later fallback messages.
            m_msgButtons = msgButtons;
            return MsgBox(msgType, msgTag, true, true);
        }

        /// <summary>
        /// MessageBox mit Default-Tag aufrufen
        /// </summary>
        /// <param name="msgType"></param>
        /// <returns></returns>
        public DialogResult MsgBox(MessageType msgType)
        {
            // "unknown" is not looked up; it appears only in the default caption and text.
            return MsgBox(msgType, "unknown", false, false);
        }

        /// <summary>
        /// MessageBox mit Default-Tag aufrufen
        /// </summary>
        /// <param name="msgType"></param>
        /// <param name="msgButtons"></param>
        /// <returns></returns>
        public DialogResult MsgBox(MessageType msgType, MessageBoxButtons msgButtons)
        {
            m_msgButtons = msgButtons;
            return MsgBox(msgType, "unknown", false, true);
        }

        /// <summary>
        /// SpecialMessageBox aufrufen
        /// </summary>
        /// <param name="msgCaptionTag">Sprachdatei-Tag für den MessageBox-Caption</param>
        /// <param name="msgTags">Sprachdatei-Tag_mit der Nachricht</param>
        /// <param name="replaceText">Liste mit den zu ersetzenden Texten (max. linear 8x, besser in umgekehrter Reihenfolge)</param>
        /// <param name="msgButton">Button der MessageBox</param>
        /// <param name="msgIcon">Icon der MessageBox</param>
        /// <returns></returns>
        public DialogResult MsgBox(string msgCaptionTag, List<string> msgTags, List<string> replaceText, MessageBoxButtons msgButton, MessageBoxIcon msgIcon)
        {
            DialogResult retVal = DialogResult.None;

            try
            {
                string captionText = Common.GetRestValueByTag(msgCaptionTag);
                string meldungText = string.Empty;
                foreach (string msgTag in msgTags)
                {
                    if (meldungText != string.Empty)
                    {
                        meldungText += Environment.NewLine;
                    }
                    meldungText += Common.GetRestValueByTag(msgTag);
                }

                if (replaceText != null)
                {
                    for (int i = 1; i <= replaceText.Count; i++)
                    {
                        // Placeholder n takes list element n-1, for example "#2" takes
                        // replaceText[1].
                        string wert = replaceText[i -1];
                        string platzhalter = "#" + i.ToString();
                        if (meldungText.Contains(platzhalter))
                        {
                            meldungText = meldungText.Replace(platzhalter, wert);
                        }
                        if (captionText.Contains(platzhalter))
                        {
                            captionText = captionText.Replace(platzhalter, wert);
                        }
                    }
                }

                retVal = MessageBox.Show(meldungText, captionText, msgButton, msgIcon);
            }
            catch
            {
                throw;
            }

            return retVal;
        }

        #region "private"
        /// <summary>
        /// MessageBox aufrufen
        /// </summary>
        /// <param name="msgType"></param>
        /// <param name="msgTag"></param>
        /// <param name="tagValue"></param>
        /// <param name="msgButtonsValue"></param>
        /// <returns></returns>
        private DialogResult MsgBox(MessageType msgType, string msgTag, bool tagValue, bool msgButtonsValue)
        {
            DialogResult retVal = DialogResult.OK;
            MessageBoxButtons msgButton = MessageBoxButtons.OK;
            MessageBoxIcon msgIcon = MessageBoxIcon.Asterisk;

            string tagCaption = string.Empty;
            string tagText = string.Empty;

            try
            {
                // The lookup writes into the fields, so values from the setters remain if a tag
                // gives nothing.
                if (tagValue)
                {
                    Common.GetRestValueByTag(msgTag, ref m_txtText, ref m_txtCaption);
                }

                switch (msgType)
                {
                    case MessageType.Error:     // Error
                        tagCaption = "PM+ - Fehlermeldung";
                        tagText = "Fehler:";
                        msgIcon = MessageBoxIcon.Hand;
                        msgButton = MessageBoxButtons.OK;
                        break;
                    case MessageType.Info:      // Info
                        tagCaption = "PM+ - Information";
                        tagText = "Information:";
                        msgIcon = MessageBoxIcon.Asterisk;
                        msgButton = MessageBoxButtons.OK;
                        break;
                    case MessageType.Warning:   // Warning
                        tagCaption = "PM+ - Warnung";
                        tagText = "Warnung:";
                        msgIcon = MessageBoxIcon.Exclamation;
                        msgButton = MessageBoxButtons.OK;
                        break;
                    case MessageType.Question:   // Question
                        tagCaption = "PM+ - Frage";
                        tagText = "Frage:";
                        msgIcon = MessageBoxIcon.Question;
                        // Question defaults to Yes/No; the other types default to OK unless
                        // buttons were passed.
                        msgButton = MessageBoxButtons.YesNo;
                        break;
                    case MessageType.Stop:      // Stop
                        tagCaption = "PM+ - Hinweis";
                        tagText = "Hinweis:";
                        msgIcon = MessageBoxIcon.Hand;
                        msgButton = MessageBoxButtons.OK;
                        break;
                }
                // Without resource text, a typed default is built from the tag. For example, Error
                // with tag "12" gives caption "PM+ - Fehlermeldung (12)" and text "Fehler: 12".
                if (m_txtCaption == string.Empty && m_txtText == string.Empty)      // Kein Tag übergeben!
                {
                    m_txtCaption = tagCaption + " (" + msgTag + ")";
                    m_txtText = tagText + " " + msgTag; 
                }
                if (msgButtonsValue)        // Buttons gesetzt?
                {
                    msgButton = m_msgButtons;
                }
                if (m_replaceList != null)
                {
                    m_txtText = Common.GetReplaceStringByList(m_txtText, m_replaceList);
                    m_txtCaption = Common.GetReplaceStringByList(m_txtCaption, m_replaceList);
                }

                retVal = MessageBox.Show(m_txtText, m_txtCaption, msgButton, msgIcon);
            }
            catch
            {
                // On any failure, an error box naming the tag is shown instead of passing the
                // exception on.
                m_txtCaption = "PM+ - Fehlermeldung (" + msgTag + ")";
                m_txtText = "Fehler: " + msgTag;
                retVal = MessageBox.Show(m_txtText, m_txtCaption + " (" + msgTag + ")", m_msgButtons, MessageBoxIcon.Hand);
            }
            // Placeholder values, caption and text apply to one message only; the next call needs a new list.
            m_replaceList = null;
            m_txtCaption = string.Empty;
            m_txtText = string.Empty;
            return retVal;
        }
        #endregion

        #region IExtendedControl Member
        /// <summary>
        /// Sprachdateibezug an Ctrl geben
        /// </summary>
        public System.Resources.ResourceManager ResManager
        {
            set { Common.ResManager = value; }
        }
        #endregion
    }
}
