/*
 * A user control that fills itself with a WebBrowser and navigates it to a file URL. The overloads
 * store the window text, the application title and two messages before loading. ValidateFile
 * checks that the file before any '#' anchor exists and shows the not-found message if it does
 * not. Any failure while loading shows the error message instead.
 */
using System;
using System.IO;
using System.Windows.Forms;

namespace Belnotor.Applications.Controls
{
  public class ExtendedWebControl : UserControl
  {
    private System.ComponentModel.IContainer components;
    private WebBrowser webBrowserCtl;
    private string m_appTitle = string.Empty;
    private string m_msgNotFile = string.Empty;
    private string m_msgError = string.Empty;

    public ExtendedWebControl()
    {
      InitializeComponent();
    }

    #region Properties
    public string AppTitle
    {
      get { return m_appTitle; }
      set { m_appTitle = value; }
    }

    public string MsgNotFile
    {
      get { return m_msgNotFile; }
      set { m_msgNotFile = value; }
    }

    public string MsgError
    {
      get { return m_msgError; }
      set { m_msgError = value; }
    }
    #endregion

    public void SetFileUrl(string fileUrl)
    {
      // Mono's WebBrowser has no engine without libgluezilla (not shipped on Linux any more) and shows nothing, so
      // refuse there: the help viewer's catch then hands the document to the desktop's viewer.
      if (Type.GetType("Mono.Runtime") != null) { throw new PlatformNotSupportedException("WebBrowser"); }
      this.SetFileUrl(fileUrl, false);
    }

    /// <summary>
    /// This overload calls the two-argument overload directly, so it skips the Mono check. An empty
    /// fileUrl only updates the texts and navigates nowhere.
    /// </summary>
    public void SetFileUrl(string formTitel, string appTitle, string msgNotFile, string msgError, string fileUrl, bool openForm)
    {
      this.Text = formTitel;
      m_appTitle = appTitle;
      m_msgNotFile = msgNotFile;
      m_msgError = msgError;
      if (fileUrl != string.Empty) { this.SetFileUrl(fileUrl, openForm); }
    }

    /// <summary>
    /// An exception from the Uri constructor, for example on a relative path, ends in the catch and
    /// shows m_msgError.
    /// </summary>
    public void SetFileUrl(string fileUrl, bool openForm)
    {
      try
      {
        if (this.ValidateFile(fileUrl) == false)
        {
          Uri uri = new Uri(fileUrl);
          webBrowserCtl.Url = uri;
          // With openForm false, the control navigates without being shown.
          if (openForm) { this.Show(); }
        }
      }
      catch
      {
        MessageBox.Show(m_msgError, m_appTitle, MessageBoxButtons.OK, MessageBoxIcon.Stop);
      }
    }

    /// <summary>
    /// Returns true when the file is missing or the check throws, so callers load only on false.
    /// </summary>
    private bool ValidateFile(string fileName)
    {
      bool hasError = false;
      try
      {
        string hChpFile = fileName;
        // The existence check runs only when '#' appears after the first character. For example,
        // "C:\h.htm#a" checks "C:\h.htm", while a path without '#' passes unchecked.
        if (fileName.IndexOf("#") > 0)
        {
          hChpFile = fileName.Substring(0, fileName.IndexOf("#"));
          if (File.Exists(hChpFile) == false)
          {
            hasError = true;
            // The "#1" placeholder in the message is replaced by the path that was checked.
            MessageBox.Show(m_msgNotFile.Replace("#1", hChpFile), m_appTitle, MessageBoxButtons.OK, MessageBoxIcon.Stop);
          }
        }
      }
      catch
      {
        hasError = true;
      }
      return hasError;
    }

    protected override void Dispose(bool disposing)
    {
      if (disposing && (components != null))
      {
        components.Dispose();
      }
      base.Dispose(disposing);
    }

    #region Windows Form Designer generated code

    /// <summary>
    /// Required method for Designer support - do not modify
    /// the contents of this method with the code editor.
    /// </summary>
    private void InitializeComponent()
    {
      this.webBrowserCtl = new System.Windows.Forms.WebBrowser();
      this.SuspendLayout();
      // 
      // webBrowserCtl
      // 
      this.webBrowserCtl.Dock = System.Windows.Forms.DockStyle.Fill;
      this.webBrowserCtl.Location = new System.Drawing.Point(0, 0);
      this.webBrowserCtl.MinimumSize = new System.Drawing.Size(20, 20);
      this.webBrowserCtl.Name = "webBrowserCtl";
      this.webBrowserCtl.Size = new System.Drawing.Size(606, 477);
      this.webBrowserCtl.TabIndex = 0;
      // 
      // XWebControl
      // 
      this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
      this.Controls.Add(this.webBrowserCtl);
      this.Name = "XWebControl";
      this.Size = new System.Drawing.Size(606, 477);
      this.ResumeLayout(false);

    }
    #endregion
  }
}
