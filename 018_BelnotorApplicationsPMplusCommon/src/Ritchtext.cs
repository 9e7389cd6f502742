/*
 * Builds text line by line and shows it in a RichTextBox, with lists of line indices that mark
 * lines for underline, bold or a color. Text is gathered in a pending buffer, which AddLine
 * commits to the line list. SetTextInRtbCtl, AddTextInRtbCtl or AddTextLine then write the lines
 * into a control, and FormatTextByRtbCtl applies the marked formats afterwards, because writing
 * plain lines resets formatting. AddFormatedTextLine and GotoEnd work differently: they insert
 * formatted text at the caret of the control held in RichTextBoxControl. Localized pieces come
 * from an internal Resource with the default language.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;
using System.Resources;

namespace Belnotor.Applications.PMplus.Common
{
    public class Ritchtext
    {
        /// <summary>
        /// Used only by the caret-based methods GotoEnd and AddFormatedTextLine; the other output
        /// methods take the control as a parameter.
        /// </summary>
        private RichTextBox m_rtbCtl;
        
        /// <summary>
        /// An empty key keeps the Resource default "DE", so every localized piece here comes from
        /// that table.
        /// </summary>
        private Resource m_res = new Resource(string.Empty);

        private List<string> m_textLines = new List<string>();

        /// <summary>
        /// Text of the line being built; the Add*Value methods append to it, and AddLine moves it
        /// into m_textLines.
        /// </summary>
        private string m_textLine = string.Empty;

        private string m_enumerationText = " • ";  

        /// <summary>
        /// The indices in the three formatting collections refer to positions in m_textLines, not
        /// to the lines of a control.
        /// </summary>
        private List<int> m_underLines = new List<int>();

        private List<int> m_boldLines = new List<int>();

        private Dictionary<int, Color> m_colorLines = new Dictionary<int, Color>();

        
        public Ritchtext(RichTextBox rtbCtl)
        {
            this.m_rtbCtl = rtbCtl;
        }

        public Ritchtext()
        {
        }

        public RichTextBox RichTextBoxControl
        {
            get { return m_rtbCtl; }
            set { m_rtbCtl = value; }
        }
        
        public List<string> TextLines
        {
            get{
                return m_textLines;
            }
            set{
                m_textLines = value;
            }
        }

        public List<int> UnderLines
        {
            get
            {
                return m_underLines;
            }
            set
            {
                m_underLines = value;
            }
        }

        public List<int> BoldLines
        {
            get
            {
                return m_boldLines;
            }
            set
            {
                m_boldLines = value;
            }
        }

        public Dictionary<int, Color> ColorLines
        {
            get
            {
                return m_colorLines;
            }
            set
            {
                m_colorLines = value;
            }
        }

        public void AddUnderLine(int lineNo)
        {
            if (!m_underLines.Contains(lineNo))
            {
                m_underLines.Add(lineNo);
            }
        }

        /// <summary>
        /// Marks the last committed line; with no lines yet it stores -1.
        /// </summary>
        public void AddUnderLine()
        {
            this.AddUnderLine(m_textLines.Count - 1);
        }

        public void AddBoldLine(int lineNo)
        {
            if (!m_boldLines.Contains(lineNo))
            {
                m_boldLines.Add(lineNo);
            }
        }

        public void AddBoldLine()
        {
            this.AddBoldLine(m_textLines.Count - 1);
        }

        /// <summary>
        /// A second color for the same line replaces the first instead of being ignored.
        /// </summary>
        public void AddColorLine(int lineNo, Color lineColor)
        {
            if (!m_colorLines.ContainsKey(lineNo))
            {
                m_colorLines.Add(lineNo, lineColor);
            }
            else
            {
                m_colorLines[lineNo] = lineColor;
            }
        }

        public void AddColorLine(int lineNo)
        {
            this.AddColorLine(lineNo, Color.Red);
        }

        public void AddColorLine(Color lineColor)
        {
            this.AddColorLine(m_textLines.Count - 1, lineColor);
        }

        public string EnumerationText
        { 
            get{
                return m_enumerationText;
                }
            set{
                m_enumerationText = value;
                }
        }
                
        public string[] GetStringLines()
        {
            string[] strLines = new string[m_textLines.Count];
            try
            {
                int i = 0;
                foreach (string line in m_textLines)
                {
                    strLines[i] = line;
                    i++;
                }
            }
            catch
            {
            }
            return strLines;
        }

        public bool ReadStringLines(string[] textLines)
        {
            bool blnErr = false;
            try{
                    // Replaces the lines with a new list, but the formatting lists keep their old
                    // indices.
                    m_textLines = new List<string>();
                    foreach(string line in textLines)
                    {
                        m_textLines.Add(line);

                    }
            }
            catch
            {
                blnErr = true;
            }
            return blnErr;
        }

        public string[] GetResStringLines()
        {
            // Lines are read in pairs: the first is a tag looked up as "str" + tag, and the second
            // is appended after a space. ["12", "abc"] gives one entry, the text for "str12" + "
            // abc". The array still has one slot per stored line, so the slots after the filled
            // ones stay null.
            string[] strLines = new string[m_textLines.Count];
            try
            {
                int i = 0;
                bool blnResText = true;
                string resText = string.Empty;

                foreach (string line in m_textLines)
                {
                    if (blnResText)
                    {
                        blnResText = false;
                        resText = string.Empty;
                        resText = m_res.GetResStringValue("str" + line);
                    }
                    else
                    {
                        blnResText = true;
                        strLines[i] = resText + " " + line;
                        i++;
                    }
                }
            }
            catch
            {
            }
            return strLines;
        }

        /// <summary>
        /// Der aktuelle String wird als Zeile in die Liste übernommen und danach geleert.
        /// </summary>
        public bool AddLine()
        {
            bool blnErr = false;
            try
            {
                // The pending text is committed even when empty, so a call with nothing pending
                // adds a blank line.
                m_textLines.Add(m_textLine);
                m_textLine = string.Empty;
            }
            catch
            {
                blnErr = true;
            }
            return blnErr;
        }


        public bool AddEmptyLine()
        {
            bool blnErr = false;
            try
            {
                // Commits the pending text, then a blank line: pending "abc" gives lines "abc" and
                // "".
                m_textLines.Add(m_textLine);
                m_textLine = "";
                m_textLines.Add(m_textLine);
                m_textLine = string.Empty;
            }
            catch
            {
                blnErr = true;
            }
            return blnErr;
        }




        /// <summary>
        /// Fügt über tag einen neuen Wert im aktuellen String ein.
        /// </summary>
        public bool AddResTextValue(int resValue)
        {
            return this.AddResTextValue(resValue, false, false) ;
        }

        /// <summary>
        /// Fügt über tag einen neuen Wert im aktuellen String ein, kann auch als Absatz eingefügt werden.
        /// </summary>
        public bool AddResTextValue(int resValue, bool addLine)
        {
            return this.AddResTextValue(resValue, addLine, false);
        }

        /// <summary>
        /// Fügt über tag einen neuen Wert im aktuellen String ein, kann auch als Absatz eingefügt werden.
        /// </summary>
        public bool AddResTextValue(int resValue, bool addLine, bool blank)
        {
            bool blnErr = false;
            try
            {
                // The number becomes key "str" + number, for example 20 gives "str20"; a missing
                // key gives null, which adds nothing to the string.
                string myTextValue = m_res.GetResStringValue(resValue);
                
                if (!blank)
                {
                    m_textLine = m_textLine + myTextValue;
                }
                else
                {
                    // With blank the value is separated from earlier text by one space.
                    m_textLine = m_textLine + " " + myTextValue;
                }
                if (addLine)
                {
                    blnErr = this.AddLine();
                }
            }
            catch
            {
                blnErr = true;
            }
            return blnErr;
        }

        public bool AddTextValue(string textValue)
        {
            return this.AddTextValue(textValue, false);
        }


        public bool AddTextValue(string textValue, bool addLine)
        {
            bool blnErr = false;
            try
            {
                m_textLine += textValue;
                if (addLine)
                {
                    blnErr = this.AddLine();
                }
            }
            catch
            {
                blnErr = true;
            }
            return blnErr;
        }

        public bool AddTextLine(string textValue, RichTextBox rtbCtl, bool formatLines, bool scrollToEnd)
        {
            bool blnErr = false;
            try
            {
                // The line is added directly to the list, bypassing the pending buffer, and the
                // control is then rewritten from all lines. This clears earlier formatting, which
                // formatLines then reapplies.
                m_textLines.Add(textValue);
                rtbCtl.Clear();
                rtbCtl.Lines = this.GetStringLines();
                if (formatLines)
                {
                    this.FormatTextByRtbCtl(rtbCtl);
                }
                if(scrollToEnd)
                {
                    this.ScrollToEnd(rtbCtl);
                }
            }
            catch
            {
                blnErr = true;
            }
            return blnErr;

        }

        public bool GotoEnd(bool addLine)
        { 
            bool blnErr = false;
            try
            {
                // Moves the caret to the end so later AddFormatedTextLine calls append there;
                // errors are swallowed and false is always returned.
                m_rtbCtl.Select(m_rtbCtl.Text.Length, 0);
                if (addLine)
                {
                    m_rtbCtl.SelectedText = System.Environment.NewLine;
                }

            }
            catch
            {
            }
            return blnErr;
        }

        public bool AddFormatedTextLine(string textValue, bool addLine)
        {
            return this.AddFormatedTextLine(textValue, addLine, false);
        }

        public bool AddFormatedTextLine(string textValue, bool addLine, bool scrollToEnd)
        {
            return this.AddFormatedTextLine(textValue, addLine, scrollToEnd, false, false, SystemColors.WindowText);
        }

        public bool AddFormatedTextLine(string textValue, bool addLine, bool scrollToEnd, bool underLine, bool boldLine)
        {
            return this.AddFormatedTextLine(textValue, addLine, scrollToEnd, underLine, boldLine, SystemColors.WindowText);
        }

        public bool AddFormatedTextLine(string textValue, bool addLine, bool scrollToEnd, bool underLine, bool boldLine, Color colorLine)
        {
            bool blnErr = false;

            try
            {

                // The font and color are set at the caret before inserting, so only the inserted
                // text takes them. A new Font with a style replaces the whole style, so bold
                // replaces underline when both are set.
                if (underLine)
                {
                    m_rtbCtl.SelectionFont = new Font(m_rtbCtl.SelectionFont, FontStyle.Underline);
                }
                if (boldLine)
                {
                    m_rtbCtl.SelectionFont = new Font(m_rtbCtl.SelectionFont, FontStyle.Bold);
                }

                m_rtbCtl.SelectionColor = colorLine;
                                
                if (addLine)
                {
                    // The inserted text replaces any current selection, so call GotoEnd first to
                    // append at the end.
                    m_rtbCtl.SelectedText = textValue + System.Environment.NewLine;
                }
                else
                {
                    m_rtbCtl.SelectedText = textValue;
                }
                

                
                if (scrollToEnd)
                {
                    m_rtbCtl.ScrollToCaret();
                }

            }
            catch
            {
            }
            // Exceptions are swallowed, so this always returns false.
            return blnErr;
        }


        public bool AddTextValues(List<string> textValues)
        {
            bool blnErr = false;
            try
            {
                foreach (string line in textValues)
                {
                    // Each value overwrites any pending text instead of appending to it, and is
                    // committed as its own line.
                    m_textLine = line;
                    blnErr = this.AddLine();
                }
            }

            catch
            {
                blnErr = true;
            }
            return blnErr;
        }

        public bool AddTextValues(List<string> textValues, int startNr, string prefix)
        {
            bool blnErr = false;
            try
            {
                foreach (string line in textValues)
                {
                    // Numbered from startNr: prefix "Step ", startNr 1 and ["a", "b"] give "Step
                    // 1. a" and "Step 2. b".
                    m_textLine = prefix + startNr.ToString() + ". " +  line;
                    blnErr = this.AddLine();
                    startNr += 1;
                }
            }

            catch
            {
                blnErr = true;
            }
            return blnErr;
        }

        public bool AddEnumerationTextValue()
        {
            bool blnErr = false;
            try
            {
                m_textLine += m_enumerationText;
            }
            catch
            {
                blnErr = true;
            }
            return blnErr;
        }

        public bool AddResTextValue(int resValue, string textValue)
        {
            bool blnErr = false;
            try
            {
                string myResValue;
                myResValue = m_res.GetResStringValue(resValue);
                // Joins the resource text, a space and the free text after any pending text, then
                // commits the line.
                m_textLine = m_textLine + myResValue + " " + textValue;
                blnErr = this.AddLine();
            }
            catch
            {
                blnErr = true;
            }
            return blnErr;
        }

        public bool AddResTextValue(int resValueA, int resValueB)
        {
            bool blnErr = false;
            try
            {
                string myResValueA;
                myResValueA = m_res.GetResStringValue(resValueA);
                string myResValueB;
                myResValueB = m_res.GetResStringValue(resValueB);
                // Both numbers get the "str" prefix, and the two texts are joined with a space and
                // committed as one line.
                m_textLine = m_textLine + myResValueA + " " + myResValueB;
                blnErr = this.AddLine();
            }
            catch
            {
                blnErr = true;
            }
            return blnErr;
        }

        public void ScrollToEnd(RichTextBox rtbCtl)
        {
            // Scrolling follows the caret, so the caret is first placed after the last character.
            rtbCtl.SelectionStart = rtbCtl.Text.Length;
            rtbCtl.ScrollToCaret();
        }

        public bool AddTextLineInRtbCtl(RichTextBox rtbCtl, string textLine)
        {
            return this.AddTextLineInRtbCtl(rtbCtl, textLine, false);
        }

        public bool AddTextLineInRtbCtl(RichTextBox rtbCtl, string textLine, bool scrollToEnd)
        {
            bool blnErr = false;
            try
            {
                // A line break always comes first, so an empty control gets a leading blank line.
                // The whole text is replaced with plain text.
                rtbCtl.Text = rtbCtl.Text + System.Environment.NewLine + textLine;
                if (scrollToEnd)
                {
                    this.ScrollToEnd(rtbCtl);
                }
            }
            catch
            {
                blnErr = true;
            }
            return blnErr;
        }

        /// <summary>
        /// Richtexttext soll im übergebenen Richtextcontrol eingefügt werden
        /// </summary>
        public bool SetTextInRtbCtl(RichTextBox rtbCtl, bool resValues)
        {
            bool blnErr = false;
            try
            {
                // Clearing first replaces the control's content; resValues picks the paired
                // resource-lookup form of the lines.
                rtbCtl.Text = string.Empty;
                if (resValues)
                {
                    rtbCtl.Lines = this.GetResStringLines();
                }
                else
                {
                    rtbCtl.Lines = this.GetStringLines();
                }
            }
            catch
            {
                blnErr = true;
            }
            return blnErr;
        }

        /// <summary>
        /// Der Richtexttext soll im übergebenen Richtextcontrol angefügt werden
        /// </summary>
        public bool AddTextInRtbCtl(RichTextBox rtbCtl, bool resValues)
        {
            bool blnErr = false;
            try
            {
                // The old text is saved, the new lines are written, and the old text is put back
                // in front. "A" plus lines ["B", "C"] gives "A", "B", "C" on three lines.
                string tmpText = rtbCtl.Text;
                if (resValues)
                {
                    rtbCtl.Lines = this.GetResStringLines();
                }
                else
                {
                    rtbCtl.Lines = this.GetStringLines();
                }
                rtbCtl.Text = tmpText + System.Environment.NewLine + rtbCtl.Text;
            }
            catch
            {
                blnErr = true;
            }
            return blnErr;
        }

        public bool FormatTextByRtbCtlLine(RichTextBox rtbCtl, int lineNo, int lineCorrection, bool underLine, bool boldLine, Color colorLine )
        {
            bool blnErr = false;

            try
            {
                // The start and the length both come from the line shifted by lineCorrection.
                // Bold replaces underline when both are set.
                rtbCtl.Select(rtbCtl.GetFirstCharIndexFromLine(lineNo + lineCorrection), rtbCtl.Lines[lineNo + lineCorrection].Length);
                if (underLine)
                {
                    rtbCtl.SelectionFont = new Font(rtbCtl.SelectionFont, FontStyle.Underline);
                }
                if (boldLine)
                {
                    rtbCtl.SelectionFont = new Font(rtbCtl.SelectionFont, FontStyle.Bold);
                }
                rtbCtl.SelectionColor = colorLine;
                // Moving back to an empty selection at the start keeps the new format off later
                // typing; an out-of-range line throws, is caught, and returns true.
                rtbCtl.Select(0, 0);

            }
            catch
            {
                blnErr = true;
            }
            return blnErr;
        }


        public bool FormatTextByRtbCtl(RichTextBox rtbCtl)
        {

            return this.FormatTextByRtbCtl(rtbCtl, 0);

        }
        public bool FormatTextByRtbCtl(RichTextBox rtbCtl, int lineCorrection)
        {
            bool blnErr = false;

            try
            {
                int lineCount = rtbCtl.Lines.Length;
                foreach (int lineNo in m_underLines)
                {
                    // Only the upper bound is checked. A negative index throws, and the catch then
                    // skips all later formatting and returns true.
                    if (lineNo + lineCorrection < lineCount)
                    {
                        // The start and the length both come from the line shifted by
                        // lineCorrection.
                        rtbCtl.Select(rtbCtl.GetFirstCharIndexFromLine(lineNo + lineCorrection), rtbCtl.Lines[lineNo + lineCorrection].Length);
                        rtbCtl.SelectionFont = new Font(rtbCtl.SelectionFont, FontStyle.Underline);
                        rtbCtl.Select(0, 0);
                    }
                }
                // Runs after the underline pass, so a line in both lists ends up bold only,
                // because the new Font replaces the style.
                foreach (int lineNo in m_boldLines)
                {
                    if (lineNo + lineCorrection < lineCount)
                    {
                        rtbCtl.Select(rtbCtl.GetFirstCharIndexFromLine(lineNo + lineCorrection), rtbCtl.Lines[lineNo + lineCorrection].Length);
                        rtbCtl.SelectionFont = new Font(rtbCtl.SelectionFont, FontStyle.Bold);
                        rtbCtl.Select(0, 0);
                    }
                }
                // Colors run last and change only the color, so bold or underline set earlier on
                // the line stay.
                foreach (int lineNo in m_colorLines.Keys)
                {
                    if (lineNo + lineCorrection < lineCount)
                    {
                        rtbCtl.Select(rtbCtl.GetFirstCharIndexFromLine(lineNo + lineCorrection), rtbCtl.Lines[lineNo + lineCorrection].Length);
                        rtbCtl.SelectionColor = m_colorLines[lineNo];
                        rtbCtl.Select(0, 0);
                    }
                }
            }
            catch
            {
                blnErr = true;
            }
            return blnErr;
        }

        

     }

}
