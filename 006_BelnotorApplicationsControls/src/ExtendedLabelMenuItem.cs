/*
 * A clickable menu label that swaps its image and text color when the mouse hovers or leaves,
 * keeps a prefix at the front of its text while painting, and opens the file in File when clicked.
 * A click runs StartFile, which checks that the file exists, starts it through StartDocument and
 * records the outcome in FileError for code that reads it afterwards. A missing file can also show
 * a message box built from FileErrorInfo and FileErrorTitle.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.Diagnostics;

namespace Belnotor.Applications.Controls
{
    /// <summary>
    /// Represents a label for a menu item.
    /// </summary>
    public class ExtendedLabelMenuItem : Label
    {
        #region enum ErrorType
        /// <summary>
        /// Outcome of the last StartFile call; the field starts at 0, which is None.
        /// </summary>
        public enum ErrorType
        {
            None = 0,
            Error = 1,
            Missing = 2
        }
        #endregion

        /// <summary>
        /// Both colors start black, so hovering changes no color until ColorOn or ColorOff is set.
        /// </summary>
        private Color m_colorOff = Color.Black;
        private Color m_colorOn = Color.Black;
        private Image m_imageOff = null;
        private Image m_imageOn = null;
        /// <summary>
        /// Prefix that OnPaint keeps at the start of Text; an empty string turns that off.
        /// </summary>
        private string m_insertText = " ";
        private ErrorType m_fileError = 0;
        private string m_file = string.Empty;
        /// <summary>
        /// Message shown for a missing file; any "#1" in it is replaced by the file path.
        /// </summary>
        private string m_fileErrorInfo = string.Empty;
        private string m_fileErrorTitle = string.Empty;

        /// <summary>
        /// Initialize a new instance of the ExtendedLabelMenuItem class.
        /// </summary>
        public ExtendedLabelMenuItem() : base()
        {
            this.AutoSize = false;
            this.Cursor = Cursors.Hand;
            this.TextAlign = ContentAlignment.MiddleLeft;
            this.ImageAlign = ContentAlignment.MiddleLeft;

            if (m_imageOff != null)
            {
                this.Image = m_imageOff;
            }
        }

        public Image ImageOff
        {
            get { return m_imageOff; }
            set { m_imageOff = value; }
        }

        public Image ImageOn
        {
            get { return m_imageOn; }
            set { m_imageOn = value; }
        }

        public Color ColorOff
        {
            get { return m_colorOff; }
            set { m_colorOff = value; }
        }

        public Color ColorOn
        {
            get { return m_colorOn; }
            set { m_colorOn = value; }
        }

        public string InsertText
        {
            get { return m_insertText; }
            set { m_insertText = value; }
        }

        public string File
        {
            get { return m_file; }
            set { m_file = value; }
        }

        public ErrorType FileError
        {
            get { return m_fileError; }
            set { m_fileError = value; }
        }

        public string FileErrorInfo
        {
            get { return m_fileErrorInfo; }
            set { m_fileErrorInfo = value; }
        }

        public string FileErrorTitle
        {
            get { return m_fileErrorTitle; }
            set { m_fileErrorTitle = value; }
        }

        /// <summary>
        /// Triggers the Control.MouseHover event.
        /// This method also allows derived classes to handle the event without 
        /// attaching a delegate. This is the preferred technique for handling the event in a derived class.
        /// </summary>
        /// <param name="e"></param>
        protected override void OnMouseHover(EventArgs e)
        {
            try
            {
                // A null ImageOn leaves the current image in place; OnMouseLeave restores ImageOff
                // the same way.
                if (m_imageOn != null)
                {
                    this.Image = m_imageOn;
                }
                if (m_colorOn != null)
                {
                    this.ForeColor = m_colorOn;
                }
            }
            catch { }

            base.OnMouseHover(e);
        }

        protected override void OnMouseLeave(EventArgs e)
        {
            try
            {
                if (m_imageOff != null)
                {
                    this.Image = m_imageOff;
                }
                if (m_colorOff != null)
                {
                    this.ForeColor = m_colorOff;
                }
            }
            catch { }

            base.OnMouseLeave(e);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            try
            {
                // Prepends InsertText whenever Text does not already start with it, so repeated
                // paints add it only once. With InsertText " " and Text "Help", the first paint
                // sets Text to " Help" and the next sees the leading space and leaves it; a Text
                // shorter than the prefix cannot start with it and gets it.
                if (m_insertText != string.Empty && this.Text != string.Empty)
                {
                    if (this.Text.Length >= m_insertText.Length)
                    {
                        if (this.Text.Substring(0, m_insertText.Length) != m_insertText)
                        {
                            this.Text = m_insertText + this.Text;
                        }
                    }
                    else
                    {
                        this.Text = m_insertText + this.Text;
                    }
                }
            }
            catch { }

            base.OnPaint(e);
        }

        public void StartFile()
        {
            try
            {
                // While either File or Text is empty nothing happens and FileError keeps its old
                // value.
                if (m_file != string.Empty && this.Text != string.Empty)
                {
                    if (System.IO.File.Exists(m_file))
                    {
                        StartDocument(m_file);
                        // Set only after StartDocument returns; if it throws, the catch below
                        // records Error instead.
                        m_fileError = ErrorType.None;
                    }
                    else
                    {
                        m_fileError = ErrorType.Missing;

                        // The message is shown only when both text and title are set; FileError is
                        // Missing either way.
                        if (m_fileErrorInfo != string.Empty && m_fileErrorTitle != string.Empty)
                        {
                            // With FileErrorInfo "Cannot find #1" and File "a.pdf", the message
                            // reads "Cannot find a.pdf".
                            string errorInfo = m_fileErrorInfo.Replace("#1", m_file);
                            MessageBox.Show(errorInfo, m_fileErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                        }
                    }
                }
            }
            catch
            {
                m_fileError = ErrorType.Error;
            }
        }

        /// <summary>
        /// Opens a document or link with the desktop's program. Mono opens none itself, there
        /// xdg-open does it. Without xdg-open this throws too, and the caller reports the failure.
        /// </summary>
        public static void StartDocument(string docFile)
        {
            try
            {
                Process.Start(docFile);
            }
            catch (System.ComponentModel.Win32Exception)
            {
                // The quotes keep a path with spaces together as one argument for xdg-open.
                Process.Start("xdg-open", "\"" + docFile + "\"");
            }
        }

        protected override void OnClick(EventArgs e)
        {
            // StartFile runs before base.OnClick, so Click handlers can already read the updated
            // FileError.
            StartFile();
            base.OnClick(e);
        }
    }
}
