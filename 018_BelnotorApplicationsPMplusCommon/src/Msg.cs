namespace Belnotor.Applications.PMplus.Common
{
    using System;
    using System.Collections.Generic;
    using System.Resources;
    using Belnotor.Applications.PMplus.Data;
    using System.Windows.Forms;

    /// <summary>
    /// Klasse für Fehlermeldungen
    /// </summary>
    public static class Msg
    {
        /// <summary>
        /// Objekt für Resource-Zugriff
        /// </summary>
        public static Resource Res = null;
        /// <summary>
        /// LanguageKey um Ressource-Zugriff fuer PlugIns auf Applikations-Zugriff einzustellen
        /// </summary>
        public static string LanguageKey = string.Empty;

        /// <summary>
        /// Enumeration für unterschiedliche Msg.-Typen
        /// </summary>
        public enum MessageType
        {
            /// <summary>
            /// Error, hand
            /// </summary>
            Error,

            /// <summary>
            /// Info, "i"
            /// </summary>
            Info,

            /// <summary>
            /// Warning, "!"
            /// </summary>
            Warning,

            /// <summary>
            /// Frage, Fragezeichen
            /// </summary>
            Question,

            /// <summary>
            /// Stop, Hand
            /// </summary>
            Stop,

            /// <summary>
            /// Cancel, Fragezeichen
            /// </summary>
            Cancel
        }

        #region public Funktionen zum Ausgeben der Meldungen

        /// <summary>
        /// Löst eine Meldung aus
        /// </summary>
        /// <param name="msgType">Typ der Meldung</param>
        /// <param name="msgTag">Message-Tag-String aus der Resource</param>
        /// <param name="languageKey">LanguageKey für Resource-Aufruf</param>
        public static void MsgBox(MessageType msgType, int msgTag, string languageKey)
        {
            // LanguageKey is a shared static. The key set here stays in force for every later
            // message, including calls that pass none.
            LanguageKey = languageKey;
            MsgBox(msgType, msgTag.ToString(), null);
        }

        /// <summary>
        /// Löst eine Meldung aus
        /// </summary>
        /// <param name="msgType">Typ der Meldung</param>
        /// <param name="msgTag">Message-Tag-String aus der Resource</param>
        public static void MsgBox(MessageType msgType, int msgTag)
        {
            MsgBox(msgType, msgTag.ToString(), null);
        }

        /// <summary>
        /// Löst eine Meldung aus
        /// </summary>
        /// <param name="msgType">Typ der Meldung</param>
        /// <param name="msgTag">Message-Tag-String aus der Resource</param>
        public static void MsgBox(MessageType msgType, string msgTag)
        {
            MsgBox(msgType, msgTag, null);
        }

        /// <summary>
        /// Löst eine Meldung aus (MessageBox-Funktionsüberlagerung!)
        /// </summary>
        /// <param name="msgCaptionTag">MessageCaptionResource-Tag</param>
        /// <param name="msgTags">MessageResource-Tag</param>
        /// <param name="replaceText">Liste von  Keys im MessageResource-Tags (Begrenzung #n),
        /// die durch Zeichenkette ausgetauscht werden sollen</param>
        /// <param name="msgButton">MessageBox-Button</param>
        /// <param name="msgIcon">MessageBox-Icon</param>
        /// <returns>ResultValue</returns>
        public static DialogResult MsgBox(string msgCaptionTag, List<string> msgTags, List<string> replaceText, MessageBoxButtons msgButton, MessageBoxIcon msgIcon)
        {
            DialogResult result = DialogResult.None;

            try
            {
                // The resource object is created once. It is reloaded only when a different,
                // non-empty LanguageKey is set; an empty key keeps the language already loaded.
                if (Res == null)
                {
                    Res = new Resource(LanguageKey);
                }
                else if (Res.LanguageKey != LanguageKey && LanguageKey != string.Empty)
                {
                    // evtl. Resource-Klasse mit geänderter Sprache erneut laden
                    Res.LanguageKey = LanguageKey;
                    Res.LoadStrResManager();
                }

                // Messagetext für Caption holen
                string msgCaption = Res.GetResStringValue("msg" + msgCaptionTag);

                // Resource keys are the tag with "msg" in front, so tag "1100" reads "msg1100".
                // Several tags are joined one per line.
                string msgText = string.Empty;

                // Messagetext holen
                foreach (string msgTag in msgTags)
                {
                    if (msgText != string.Empty)
                    {
                        msgText += Environment.NewLine;
                    }

                    msgText += Res.GetResStringValue("msg" + msgTag);
                }

                // "#1", "#2", and so on are replaced by the list entries in order, in both text
                // and caption. For example, ["A.shp"] turns "#1" into "A.shp".
                if (replaceText != null)
                {
                    // Texteinfügung? (Texteinfügung erfolgt auch im Caption)
                    for (int rT = 1; rT <= replaceText.Count; rT++)
                    {
                        string textNew = replaceText[rT-1];
                        string textOld = "#" + rT.ToString();
                        if (msgText.Contains(textOld))
                        {
                            msgText = msgText.Replace(textOld, textNew);
                        }

                        if (msgCaption.Contains(textOld))
                        {
                            msgCaption = msgCaption.Replace(textOld, textNew);
                        }
                    }
                }

                // Fehlermeldung ausgeben
                result = MessageBox.Show(msgText, msgCaption, msgButton, msgIcon);
            }
            catch
            {
                // This overload passes exceptions on to the caller. The MessageType overload shows
                // a fallback box instead.
                throw;
            }

            return result;
        }

        /// <summary>
        /// Löst eine Meldung aus (MessageBox-Überlagerung!)
        /// </summary>
        /// <param name="msgType">Typ der Meldung</param>
        /// <param name="msgTag">Message-Tag-String aus der Resource</param>
        /// <param name="replaceText">Liste von  Keys im Message-Tag (Begrenzung #n),
        /// die durch Zeichenkette ausgetauscht werden sollen</param>
        /// <returns>ResultValue</returns>
        public static DialogResult MsgBox(MessageType msgType, string msgTag, List<string> replaceText)
        {
            // Only Question (Yes/No) and Cancel (Yes/No/Cancel) return the user's choice. Other
            // types return None, and so does the path after an exception.
            DialogResult result = DialogResult.None;
            string msgCap = string.Empty;
            string msgText = string.Empty;
            string msgValue = string.Empty;
            try
            {
                // Objekt für Resourcenzugriff vorhanden?
                if (Res == null)
                {
                    // Objekt für Resourcenzugriff erzeugen
                    Res = new Resource(LanguageKey);
                }
                else if (Res.LanguageKey != LanguageKey && LanguageKey != string.Empty)
                {
                    // evtl. Resource-Klasse mit geänderter Sprache erneut laden
                    Res.LanguageKey = LanguageKey;
                    Res.LoadStrResManager();
                }

                // Messagetext holen
                string msg = Res.GetResStringValue("msg" + msgTag);

                if (msg != string.Empty)
                {
                    // The resource text "caption|text" is split at the first '|'. Without '|',
                    // both parts get the whole text. An empty side leaves that part empty.
                    int pos = msg.IndexOf("|");
                    if (pos > -1)
                    {
                        // Messagecaption und -Text vorhanden
                        msgValue = msg.Substring(0, pos);
                        if (msgValue != "")
                        {
                            msgCap = msgValue;
                        }
                        msgValue = msg.Substring(pos + 1);
                        if (msgValue != "")
                        {
                            msgText = msgValue;
                        }
                    }
                    else
                    {
                        msgText = msg;
                        msgCap = msg;
                    }
                    // "PM+: " is added whenever the resource text is non-empty. The default texts
                    // below therefore apply only when the lookup returned an empty string.
                    msgText = "PM+: " + msgText;
                }

                if (replaceText != null)
                {
                    // Texteinfügung? (Texteinfügung erfolgt auch im Caption)
                    for (int rT = 1; rT <= replaceText.Count; rT++)
                    {
                        string textNew = replaceText[rT-1];
                        string textOld = "#" + rT.ToString();
                        if (msgCap.Contains(textOld))
                        {
                            msgCap = msgCap.Replace(textOld, textNew);
                        }
                        if (msgText.Contains(textOld))
                        {
                            msgText = msgText.Replace(textOld, textNew);
                        }
                    }
                }

                switch (msgType)
                {
                    case MessageType.Error:
                        // Fehlermeldung ausgeben
                        if (msgText == string.Empty && msgCap == string.Empty)
                        {
                            msgText = "PM+ - Fehlermeldung (" + msgTag + ")";
                            msgCap = "Fehler: " + msgTag;
                        }
                        // MessageBox.Show takes the body first. msgCap, the part before '|',
                        // becomes the body and msgText becomes the title. Only Error appends the
                        // tag to the title.
                        MessageBox.Show(msgCap, msgText + " (" + msgTag + ")", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        break;

                    case MessageType.Info:
                        // Infomeldung ausgeben

                        if (msgText == string.Empty && msgCap == string.Empty)
                        {
                            msgText = "PM+ - Information (" + msgTag + ")";
                            msgCap = "Fehler: " + msgTag;
                        }
                        MessageBox.Show(msgCap, msgText, MessageBoxButtons.OK, MessageBoxIcon.Information);
                        break;

                    case MessageType.Warning:
                        // Warnmeldung ausgeben
                        if (msgText == string.Empty && msgCap == string.Empty)
                        {
                            msgText = "PM+ - Fehlermeldung (" + msgTag + ")";
                            msgCap = "Fehler: " + msgTag;
                        }
                        MessageBox.Show(msgCap, msgText, MessageBoxButtons.OK, MessageBoxIcon.Warning);
                        break;

                    case MessageType.Question:
                        // Fragemeldung ausgeben
                        if (msgText == string.Empty && msgCap == string.Empty)
                        {
                            msgText = "PM+ - Fehlermeldung (" + msgTag + ")";
                            msgCap = "Fehler: " + msgTag;
                        }
                        result = MessageBox.Show(msgCap, msgText, MessageBoxButtons.YesNo, MessageBoxIcon.Question);
                        break;

                    case MessageType.Stop:
                        // Stopmeldung ausgeben
                        if (msgText == string.Empty && msgCap == string.Empty)
                        {
                            msgText = "PM+ - Fehlermeldung (" + msgTag + ")";
                            msgCap = "Fehler: " + msgTag;
                        }
                        MessageBox.Show(msgCap, msgText, MessageBoxButtons.OK, MessageBoxIcon.Stop);
                        break;

                    case MessageType.Cancel:
                        // Abbruchmeldung ausgeben
                        if (msgText == string.Empty && msgCap == string.Empty)
                        {
                            msgText = "PM+ - Meldung (" + msgTag + ")";
                            msgCap = "Abbruch: " + msgTag;
                        }
                        result = MessageBox.Show(msgCap, msgText, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question);
                        break;
                }
            }
            catch
            {
                // Any failure ends in a generic error box showing the tag, not in an exception.
                msgText = "PM+ - Fehlermeldung (" + msgTag + ")";
                msgCap = "Fehler: " + msgTag;
                MessageBox.Show(msgCap, msgText + " (" + msgTag + ")", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

            return result;
        }

        #endregion
    }
}
