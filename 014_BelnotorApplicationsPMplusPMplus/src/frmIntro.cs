/*
 * Builds a localized start screen from which setup, configuration, licensing, import and
 * documentation files are launched. The constructor reads an XML configuration into dictionaries
 * of per-version setup and config files and per-Tag item files. It then looks up each control's
 * text and tooltip in the assembly resources, using a key made of "str", the language code held in
 * the hidden txtLanguage box, and the control's Tag. Next it fills the version list, binds item
 * files to the ExtendedLabelMenuItem buttons by Tag, and binds the setup and config buttons to the
 * selected version, which is rebound whenever the selection changes. Menu-bar entries forward to
 * the same buttons' StartFile, and on autostart the Shown event opens the start document and a
 * start-info dialog.
 */
using System;
using System.Windows.Forms;
using System.Resources;
using System.Collections.Generic;
using System.Xml;
using System.IO;
using Belnotor.Applications.Controls;

namespace Belnotor.Applications.PMplus.PMplusIntro
{
  public partial class frmIntro : Form
  {
    /// <summary>
    /// ResourceManager over the assembly's Properties.Resources; the constructor creates it after
    /// ReadConfig and before any lookup that uses it.
    /// </summary>
    private ResourceManager m_rm = null;
    private Dictionary<String, ResValue> m_resV = new Dictionary<string, ResValue>();
    /// <summary>
    /// Substituted for "#1" in looked-up control texts; stays "AutoCAD" unless the config file has
    /// an app element with a name attribute.
    /// </summary>
    private String m_appName = "AutoCAD";
    /// <summary>
    /// Version name to setup file name, relative to the startup folder; its keys also fill
    /// cboVersions.
    /// </summary>
    private Dictionary<String, String> m_setups = null;
    /// <summary>
    /// Version name to config file name, keyed like m_setups so one selected version picks both
    /// files.
    /// </summary>
    private Dictionary<String, String> m_configs = null;
    /// <summary>
    /// Control Tag to file name relative to the startup folder, or "#" to disable that button; for
    /// example, an item named "10104" binds mnuLicense.
    /// </summary>
    private Dictionary<String, String> m_items = null;
    private string m_licHtmlFile = string.Empty;
    private string m_licHtmlError = string.Empty;
    /// <summary>
    /// Overwritten in the constructor by the resource text for 10015, which becomes empty if that
    /// lookup throws.
    /// </summary>
    private string m_fileErrorInfo = "File #1 not found!";
    private string m_fileErrorTitle = "PM+ Start";
    private string m_startDocFile = string.Empty;
    private string m_startVideoFile = string.Empty;
    private string m_startInfoLink = string.Empty;
    /// <summary>
    /// Set once by the constructor and read in frmIntro_Shown to decide whether the start info
    /// opens.
    /// </summary>
    private bool m_autostart = false;

    public frmIntro(bool autostart)
    {
      InitializeComponent();

      m_autostart = autostart;

      // Must run before the lookups below, because they substitute m_appName for "#1".
      this.ReadConfig();

      // create the ResourceManager.
      m_rm = new System.Resources.ResourceManager("Belnotor.Applications.PMplus.PMplusIntro.Properties.Resources",
                                                   System.Reflection.Assembly.GetExecutingAssembly());

      this.m_fileErrorInfo = this.GetResValueText(10015);
      this.m_fileErrorTitle = this.GetResValueText(10016);

      // The form itself is looked up by its Tag 10010, so while txtLanguage holds "DE" the key is
      // "strDE10010".
      this.SetResValuesToControl(this);
      this.SetResValuesToControl(this.lblVideoQuest);
      this.SetResValuesToControl(this.lblVideoQuest1);
      this.SetResValuesToControl(this.lblVideoTitle);
      this.SetResValuesToControl(this.lblTitel);
      this.SetResValuesToControl(this.lblSubTitle);
      this.SetResValuesToControl(this.lblInfo);
      this.SetResValuesToControl(this.mnuDoc);
      this.SetResValuesToMenuItem(this.tsmDoc);
      this.SetResValuesToControl(this.mnuSetup);
      this.SetResValuesToMenuItem(this.tsmSetup);
      this.SetResValuesToControl(this.cboVersions);
      this.SetResValuesToControl(this.mnuConfig);
      this.SetResValuesToMenuItem(this.tsmConfig);
      this.SetResValuesToControl(this.mnuLicense);
      this.SetResValuesToMenuItem(this.tsmLicense);
      this.SetResValuesToControl(this.mnuImport);
      this.SetResValuesToMenuItem(this.tsmImport);
      this.SetResValuesToMenuItem(this.tsmFile);
      this.SetResValuesToMenuItem(this.tsmAction);
      this.SetResValuesToMenuItem(this.tsmHelp);
      this.SetResValuesToMenuItem(this.tsmEnd);
      this.SetResValuesToMenuItem(this.tsmDemo);
      this.SetResValuesToMenuItem(this.tsmInfo);

      // The explicit SetFilesByVersion call at the end binds the selected version even if
      // selecting it here raised no SelectedIndexChanged.
      this.GetVersions();
      this.SetFiles();

      // These copies must follow SetFiles, which disables buttons whose item file is "#", so the
      // menu bar mirrors them; only the license and config entries are mirrored.
      this.tsmLicense.Enabled = this.mnuLicense.Enabled;
      this.tsmConfig.Enabled = this.mnuConfig.Enabled;

      this.SetFilesByVersion();
    }

    /// <summary>
    /// Tooltips from this overload go to the form's shared ttpMain.
    /// </summary>
    private void SetResValuesToControl(Control ctl)
    {
      this.SetResValuesToControl(ctl, null);
    }

    private void SetResValuesToControl(Control ctl, ToolTip ttp)
    {
      try
      {
        // A null Tag throws here. A key missing from the resources makes GetString return null,
        // and the Replace below then throws. Both cases land in the empty catch, so the control
        // keeps its designer text.
        String xText = this.m_rm.GetString("str" + this.txtLanguage.Text + ctl.Tag.ToString());
        if (xText != string.Empty)
        {
          xText = xText.Replace("#1", this.m_appName);
          ResValue xResVal = new ResValue(xText);
          // Text and tooltip are applied independently; an empty part leaves the existing text or
          // tooltip unchanged.
          if (xResVal.TesValueText != string.Empty)
          {
            ctl.Text = xResVal.TesValueText;
          }
          if (xResVal.ResValueExtra != string.Empty)
          {
            if (ttp == null)
            {
              this.ttpMain.SetToolTip(ctl, xResVal.ResValueExtra);
            }
            else
            {
              ttp.SetToolTip(ctl, xResVal.ResValueExtra);
            }
          }
        }
      }
      catch
      {
      }
    }

    /// <summary>
    /// Same lookup as SetResValuesToControl, but the tooltip goes to the item's own ToolTipText,
    /// which mstMain shows because ShowItemToolTips is on.
    /// </summary>
    private void SetResValuesToMenuItem(ToolStripMenuItem mnuItm)
    {
      try
      {
        String xText = this.m_rm.GetString("str" + this.txtLanguage.Text + mnuItm.Tag.ToString());
        if (xText != string.Empty)
        {
          xText = xText.Replace("#1", this.m_appName);
          ResValue xResVal = new ResValue(xText);
          if (xResVal.TesValueText != string.Empty)
          {
            mnuItm.Text = xResVal.TesValueText;
          }
          if (xResVal.ResValueExtra != string.Empty)
          {
            mnuItm.ToolTipText = xResVal.ResValueExtra;
          }
        }
      }
      catch
      {
      }
    }

    private String GetResValueText(int tagValue)
    {
      return this.GetResValueText(tagValue.ToString());
    }

    /// <summary>
    /// Unlike the control setters, this does no "#1" substitution, and it returns an empty string
    /// on any exception or empty text.
    /// </summary>
    private String GetResValueText(String tagValue)
    {
      String xRes = String.Empty;

      try
      {
        String xText = this.m_rm.GetString("str" + this.txtLanguage.Text + tagValue);
        if (xText != string.Empty)
        {
          ResValue xResVal = new ResValue(xText);
          if (xResVal.TesValueText != string.Empty)
          {
            xRes = xResVal.TesValueText;
          }
        }
      }
      catch
      {
        xRes = String.Empty;
      }

      return xRes;
    }

    private void tsmEnd_Click(object sender, EventArgs e)
    {
      System.Windows.Forms.Application.Exit();
    }

    private void frmIntro_KeyPress(object sender, KeyPressEventArgs e)
    {

    }

    private void frmIntro_KeyDown(object sender, KeyEventArgs e)
    {
      if (e.KeyValue == 112)
      {

      }
    }

    private void extendedPictureMenuItem4_Click(object sender, EventArgs e)
    {
    }

    private void extendedLabelMenuItem1_Click(object sender, EventArgs e)
    {

    }

    private void extendedPictureMenuItem3_Click(object sender, EventArgs e)
    {

    }

    private void ReadConfig()
    {
      try
      {
        // Created before the file is opened, so later calls see empty dictionaries rather than
        // null when reading fails.
        this.m_setups = new Dictionary<string, string>();
        this.m_configs = new Dictionary<string, string>();
        this.m_items = new Dictionary<string, string>();

        // This relative name resolves against the current directory, not Application.StartupPath
        // as used for item files; IntroConfigSetup.xml is the fallback when IntroConfig.xml is
        // absent there.
        String xFileName = "IntroConfig.xml";
        if (!System.IO.File.Exists(xFileName))
        {
          xFileName = "IntroConfigSetup.xml";
        }

        using (XmlReader reader = XmlReader.Create(xFileName))
        {
          while (reader.Read())
          {
            if (reader.IsStartElement())
            {
              if (reader.Name == "app")
              {
                this.m_appName = reader.GetAttribute("name").ToString();
              }

              if (reader.Name == "version")
              {
                // A repeated version name or a missing attribute throws here; the catch below
                // shows the message and stops reading, keeping the entries already added.
                this.m_setups.Add(reader.GetAttribute("name").ToString(), reader.GetAttribute("setupfile").ToString());
                this.m_configs.Add(reader.GetAttribute("name").ToString(), reader.GetAttribute("configfile").ToString());
              }

              if (reader.Name == "item")
              {
                this.m_items.Add(reader.GetAttribute("name").ToString(), reader.GetAttribute("file").ToString());
              }

              // A later startfiles element overrides an earlier one.
              if (reader.Name == "startfiles")
              {
                this.m_startDocFile = reader.GetAttribute("document").ToString();
                this.m_startVideoFile = reader.GetAttribute("video").ToString();
                this.m_startInfoLink = reader.GetAttribute("infolink").ToString();
              }
            }
          }
        }
      }
      catch (Exception ex)
      {
        MessageBox.Show(ex.Message.ToString());
      }
    }

    /// <summary>
    /// Opens the start document without asking, then asks yes/no before opening the video, using
    /// texts from the hidden labels lblVideoQuest, lblVideoQuest1 and lblVideoTitle that the
    /// constructor filled from resources. Any exception is swallowed.
    /// </summary>
    private void OpenStartFiles()
    {
      try
      {
        if (this.m_startDocFile != string.Empty)
        {
          String xFile = Path.Combine(Application.StartupPath, this.m_startDocFile);
          if (File.Exists(xFile))
          {
            ExtendedLabelMenuItem.StartDocument(xFile);
          }
        }

        if (this.m_startVideoFile != string.Empty)
        {
          String xFile = Path.Combine(Application.StartupPath, this.m_startVideoFile);
          if (File.Exists(xFile))
          {

            DialogResult xRes = MessageBox.Show(lblVideoQuest.Text + Environment.NewLine + Environment.NewLine + lblVideoQuest1.Text, this.lblVideoTitle.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question);
            if (xRes == DialogResult.Yes)
            {
              ExtendedLabelMenuItem.StartDocument(xFile);
            }
          }
        }
      }
      catch
      {

      }
    }


    private void SetFiles()
    {
      try
      {
        // Scans only two levels, the form's children and their children, so the buttons inside
        // panel7 are found but deeper nesting is not.
        foreach (Control ctlI in this.Controls)
        {
          foreach (Control ctlJ in ctlI.Controls)
          {
            // Compares the exact type name, so a subclass of ExtendedLabelMenuItem is not matched.
            if (ctlJ.GetType().Name == "ExtendedLabelMenuItem")
            {
              ExtendedLabelMenuItem labelItem = (ExtendedLabelMenuItem)ctlJ;

              if (labelItem.Tag != null)
              {
                if (this.m_items.ContainsKey(labelItem.Tag.ToString()))
                {
                  String xFile = this.m_items[labelItem.Tag.ToString()];
                  if (xFile != "#")
                  {
                    xFile = Path.Combine(Application.StartupPath, this.m_items[labelItem.Tag.ToString()]);
                    labelItem.File = xFile;
                    labelItem.FileErrorInfo = this.m_fileErrorInfo;
                    labelItem.FileErrorTitle = this.m_fileErrorTitle;
                  }
                  else
                  {
                    // A "#" entry leaves the button showing ImageOn and disabled, with no file
                    // bound.
                    labelItem.Image = labelItem.ImageOn;
                    labelItem.Enabled = false;
                  }
                }
              }
            }
          }
        }
      }
      catch (Exception ex)
      {
        MessageBox.Show(ex.Message.ToString());
      }
    }

    private void SetFilesByVersion()
    {
      try
      {
        // With no versions loaded, cboVersions.Text is empty and neither button is rebound.
        if (this.m_setups.ContainsKey(this.cboVersions.Text))
        {
          String xFile = Path.Combine(Application.StartupPath, this.m_setups[this.cboVersions.Text]);
          this.mnuSetup.File = xFile;
          this.mnuSetup.FileErrorInfo = this.m_fileErrorInfo;
          this.mnuSetup.FileErrorTitle = this.m_fileErrorTitle;
        }

        if (this.m_configs.ContainsKey(this.cboVersions.Text))
        {
          String xFile = Path.Combine(Application.StartupPath, this.m_configs[this.cboVersions.Text]);
          this.mnuConfig.File = xFile;
          this.mnuConfig.FileErrorInfo = this.m_fileErrorInfo;
          this.mnuConfig.FileErrorTitle = this.m_fileErrorTitle;
        }
      }
      catch (Exception ex)
      {
        MessageBox.Show(ex.Message.ToString());
      }
    }

    private void GetVersions()
    {
      try
      {
        cboVersions.Items.Clear();
        foreach (String xV in this.m_setups.Keys)
        {
          this.cboVersions.Items.Add(xV);
          // In a DropDownList, assigning Text selects the matching item, so the last key
          // enumerated ends up selected.
          this.cboVersions.Text = xV;
        }
      }
      catch (Exception ex)
      {
        MessageBox.Show(ex.Message.ToString());
      }
    }

    private void cboVersions_TextChanged(object sender, EventArgs e)
    {
      this.SetFilesByVersion();
    }

    private void tsmDocStart_Click(object sender, EventArgs e)
    {

    }

    private void tsmDocLicense_Click(object sender, EventArgs e)
    {

    }

    /// <summary>
    /// Menu-bar action entries forward to their button's StartFile, so both open the same bound
    /// file with the same error texts.
    /// </summary>
    private void tsmSetup_Click(object sender, EventArgs e)
    {
      this.mnuSetup.StartFile();
    }

    private void tsmConfig_Click(object sender, EventArgs e)
    {
      this.mnuConfig.StartFile();
    }

    private void tsmLicense_Click(object sender, EventArgs e)
    {
      this.mnuLicense.StartFile();
    }

    private void tsmImport_Click(object sender, EventArgs e)
    {
      this.mnuImport.StartFile();
    }

    private void lblEMail_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
    {
      // Both link labels, and the two picture boxes through StartHomepage, open fixed mail or web
      // targets via StartDocument.
      ExtendedLabelMenuItem.StartDocument("mailto:info@engineering-office.example");
    }

    private void lblInternet_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
    {
      ExtendedLabelMenuItem.StartDocument("http://www.engineering-office.example");
    }

    private void StartHomepage()
    {
      ExtendedLabelMenuItem.StartDocument("http://www.engineering-office.example");
    }

    private void mnuDocLicense_Click(object sender, EventArgs e)
    {

    }

    private void mnuDemo_Click(object sender, EventArgs e)
    {
    }

    private void mnuDocStart_Click(object sender, EventArgs e)
    {

    }


    private void tsmDoc_Click(object sender, EventArgs e)
    {
      this.mnuDoc.StartFile();
    }

    /// <summary>
    /// Serves the menu item tsmDoc. The label mnuDoc starts its file itself on a click
    /// (ExtendedLabelMenuItem.OnClick), so it is not wired here and the file opens once.
    /// </summary>
    private void mnuDoc_Click(object sender, EventArgs e)
    {
      this.mnuDoc.StartFile();
    }
    
    private void mnuLicense_Click(object sender, EventArgs e)
    {
      this.StartLicenseForm();
    }

    private void pictureBox1_Click(object sender, EventArgs e)
    {
      this.StartHomepage();
    }

    private void pictureBox2_Click(object sender, EventArgs e)
    {
      this.StartHomepage();
    }

    private void tsmInfo_Click(object sender, EventArgs e)
    {
      // Modal, so this returns only after the About form closes.
      frmAbout xA = new frmAbout();
      xA.ShowDialog();
      xA = null;
    }

    private void StartLicenseForm()
    {
    }


    /// <summary>
    /// Unlike OpenStartFiles, this has no try block, so an exception from StartDocument reaches the
    /// caller.
    /// </summary>
    private void OpenStartInfo()
    {
      if (this.m_startDocFile != string.Empty)
      {
        String xFile = Path.Combine(Application.StartupPath, this.m_startDocFile);
        if (File.Exists(xFile))
        {
          ExtendedLabelMenuItem.StartDocument(xFile);
        }
      }

      // When m_startVideoFile is empty, Path.Combine returns StartupPath itself, and that is what
      // frmStartInfo receives.
      String xFileV = Path.Combine(Application.StartupPath, this.m_startVideoFile);
      // The dialog receives the current language code and the same ResourceManager as this form.
      frmStartInfo f = new frmStartInfo(txtLanguage.Text, xFileV, m_startInfoLink, m_rm);
      f.ShowDialog();
      f = null;
    }

    private void frmIntro_Load(object sender, EventArgs e)
    {

    }

    private void frmIntro_Shown(object sender, EventArgs e)
    {
      // Shown fires once after the first display, so these dialogs open over the visible intro
      // form.
      if (this.m_autostart)
	    {
        this.OpenStartInfo();
	    }
    }
  }
}
