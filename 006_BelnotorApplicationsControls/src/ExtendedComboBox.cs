using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Globalization;
using System.Resources;

/*
  rev  1.2.1
  - IExtendedControl für ResManager -Zugriff implementiert
  - ResManager optional setzbar
  - GetControlLocation kann direkt aufgerufen weren
 */

namespace Belnotor.Applications.Controls
{
  /// <summary>
  /// Combobox als erweiterter Typ von ComboBox
  /// </summary>
  public class ExtendedComboBox : ComboBox, IExtendedControl
  {
    #region ExtendedComboBox
      /// <summary>
      /// Konstruktor der ExtendedComboBox-Klasse.
      /// </summary>
      public ExtendedComboBox()
      {
          //Um den Button auf dem Picture Control zu zeichnen und das ausgewählte File anzeigen zu können
          ShowTextBoxButton();
      }

      /// <summary>
      /// Bestimmung der x,y-Position im Control. Kann beim Design bereits aufgerufen werden
      /// </summary>
      public void GetControlLocation()
      {
        // This always recomputes and overwrites LocationX and LocationY.
        Common.GetControlLocation( this, ref LocationX, ref LocationY );
      }
      private void GetControlLocationNull()
      {
        // Coordinates are computed only while both are still 0. Values set earlier or at design
        // time are kept.
        if ( LocationX == 0 && LocationY == 0 )
        {
          //erst wenn x,y = 0 ist, werden Ausgangskoordinaten gefunden
          Common.GetControlLocation( this, ref LocationX, ref LocationY );
        }
      }
    #endregion

    #region public-Felder
      //Standardwert fuer die x-Position im Control
      //Ausgangspunkt für den Text.
      public int LocationX = 0;

      //Standardwert fuer die y-Position im Control
      //Ausgangspunkt für den Text.
      public int LocationY = 0;

      // Picture-Control als übergeordnetes Control
      public ExtendedPictureBoxControl XPicBoxControl;

      // Button-Feld
      public Button TextBoxButton;

      // letzter Beep-Error
      public ErrorProvider ErrProvider = new ErrorProvider();
    #endregion

    #region private-Felder
      /// <summary>
      /// The default is the first member, Text, so untouched controls check only forbidden
      /// characters.
      /// </summary>
      private ValueType m_inputType;
      private bool m_allowedBlank = true;
      private bool m_allowedNull = true;
      private string m_invalidCharTag = string.Empty;
      private string m_invalidChar = string.Empty;
      private long? m_minValue = null;
      private long? m_maxValue = null;
      private string m_buttonText = "Durchsuchen ...";
      private bool m_showButton = false;
      private int m_buttonDistanceLeft = 3;
      private int m_buttonDistanceTop = -3;
      private int m_buttonWidth = 100;
      private int m_buttonHeight = 26;
      private int m_totalWidth;
      private string m_buttonTag = "";
      private string m_buttonToolTipText = "";
      private AnchorStyles m_buttonAnchor = AnchorStyles.Left | AnchorStyles.Top;
      private bool m_showDialog = true;
      private string m_dialogTag = "";
      private string m_dialogDescription = "Ordner wählen";
      private string m_dialogTitle = "Datei wählen";
      private string m_dialogFilter = "Alle Dateien (*.*)|*.*";
      /// <summary>
      /// When null, Delete does not set a key value.
      /// </summary>
      private int? m_deleteKeyValue = null;
      /// <summary>
      /// When empty, Delete does not select an item by text.
      /// </summary>
      private string m_deleteKeyText = string.Empty;
      private bool m_deleteTextValue = false;
      private string m_datasourceTag = "";
      private bool m_generateKeys = true;
    #endregion

    #region public-Properties - Extended
      /// <summary>
      /// Gesamtbreite - Angabe wird von einer vorgegebenen Breite abgezogen.
      /// (Ergebnis = Width des Controls)
      /// </summary>
      public int TotalWidth
      {
        get { return m_totalWidth; }
        set 
        {
          //vorgegebene Gesamtbreite des Controls
          m_totalWidth = value;
          //Gesamtbreite-Ergebnisbreite
          int iWidth = m_totalWidth - m_buttonDistanceLeft - m_buttonWidth; 
          // Example: TotalWidth 80 gives -23. Width becomes 0 and TotalWidth is stored as 103, so
          // the stored value always equals Width plus gap plus button.
          if (iWidth < 0)
          {
            //wenn die Distanz des Buttons und die Breite des Buttons in der Gesamtbreite
            //überschritten wird, dann wird die Textbox auf Null gesetzt
            Width = 0;
            //neue Berechnung der TotalWidth ist erforderlich 
            m_totalWidth = Width + m_buttonDistanceLeft + m_buttonWidth;
          }
          else
          {
            Width = iWidth;  
          }
        }
      }

      /// <summary>
      /// Flag - Anzeigen des Buttons
      /// Voreinstellung: false
      /// </summary>
      public bool ShowButton
      {
        get 
        { 
          return m_showButton; 
        } 
        set 
        {
          m_showButton = value;
          // Only an existing button is hidden here; it is shown again in ShowTextBoxButton.
          if (!m_showButton && TextBoxButton != null)
          {
            //Button ausblenden
            TextBoxButton.Visible = false;
          }
        }
      }

      /// <summary>
      /// Buttontext
      /// </summary>
      public string ButtonText
      {
        get { return m_buttonText; }
        set 
        {
          m_buttonText = value;
          if (TextBoxButton != null)
          {
            TextBoxButton.Text = m_buttonText;
          }
        }
      }

      /// <summary>
      /// Buttontag
      /// </summary>
      public string ButtonTag
      {
        get { return m_buttonTag; }
        set 
        {
          m_buttonTag = value;
          if (TextBoxButton != null)
          {
            TextBoxButton.Tag = m_buttonTag;
          }
        }
      }

      /// <summary>
      /// Property Anchor des Button-Feldes 
      /// Voreinstellung: AnchorStyles.Left!AnchorStyles.Top
      /// </summary>
      public AnchorStyles ButtonAnchor
      {
        get { return m_buttonAnchor; }
        set 
        { 
          m_buttonAnchor = value;
          if (TextBoxButton != null)
          {
            TextBoxButton.Anchor = m_buttonAnchor;
          }
        }
      }

      /// <summary>
      /// Höhe des Button-Feldes (1 px = 0.264583 mm)
      /// Voreinstellung: 26 px
      /// </summary>
      public int ButtonHeight
      {
        get { return m_buttonHeight; }
        set 
        {
          m_buttonHeight = value;
          if (TextBoxButton != null)
          {
            TextBoxButton.Height = m_buttonHeight;
          }
        }
      }

      /// <summary>
      /// Breite des Button-Feldes (1 px = 0.264583 mm)
      /// Voreinstellung: 100 px
      /// </summary>
      public int ButtonWidth
      {
        get { return m_buttonWidth; }
        set 
        {
          m_buttonWidth = value;
          if (TextBoxButton != null)
          {
            TextBoxButton.Width = m_buttonWidth;
          }
        }
      }

      /// <summary>
      /// Distanz zum Text in der Textbox (links) [px]
      /// Voreinstellung: 3 px
      /// </summary>
      public int ButtonDistanceLeft
      {
        get { return m_buttonDistanceLeft; }
        set { m_buttonDistanceLeft = value; }
      }

      /// <summary>
      /// vertikale Distanz zum Text in der Textbox [px]
      /// Voreinstellung: -3 px
      /// </summary>
      public int ButtonDistanceTop
      {
        get { return m_buttonDistanceTop; }
        set { m_buttonDistanceTop = value; }
      }

      /// <summary>
      /// Buttontooltiptext
      /// </summary>
      public string ButtonToolTipText
      {
        get { return m_buttonToolTipText; }
        set { m_buttonToolTipText = value; }
      }

      /// <summary>
      /// Flag - Anzeigen des Dialogs (wenn Buttonfeld sichtbar)
      /// Voreinstellung: true
      /// </summary>
      public bool ShowDialog
      {
        get { return m_showDialog; }
        set { m_showDialog = value; }
      }

      /// <summary>
      /// Dialogtag
      /// </summary>
      public string DialogTag
      {
        get { return m_dialogTag; }
        set { m_dialogTag = value; }
      }

      /// <summary>
      /// Verzeichnisdialog-Beschreibung
      /// </summary>
      public string DialogDescription
      {
        get { return m_dialogDescription; }
        set { m_dialogDescription = value; }
      }

      /// <summary>
      /// Dateidialog-Titel
      /// </summary>
      public string DialogTitle
      {
        get { return m_dialogTitle; }
        set { m_dialogTitle = value; }
      }

      /// <summary>
      /// Dateidialog-Filter
      /// </summary>
      public string DialogFilter
      {
        get { return m_dialogFilter; }
        set { m_dialogFilter = value; }
      }

      /// <summary>
      /// Datasourcetag (wird in den Resourcedateien platziert)
      /// </summary>
      public string DataSourceTag
      {
        get { return m_datasourceTag; }
        set { m_datasourceTag = value; }
      }

      /// <summary>
      /// Generierung der Keys
      /// </summary>
      public bool GenerateKeys
      {
        get { return m_generateKeys; }
        set { m_generateKeys = value; }
      }
    #endregion

    #region public-Properties - Input
      /// <summary>
      /// Eingabetyp des Controls
      /// </summary>
      public ValueType InputType
      {
        get { return m_inputType; }
        set { m_inputType = value; }
      }

      /// <summary>
      /// Eingabe einer Leerstelle zulässig?
      /// </summary>
      public bool AllowedBlank
      {
        get { return m_allowedBlank; }
        set { m_allowedBlank = value; }
      }

      /// <summary>
      /// Eingabe des Wertes 0 zulässig?
      /// </summary>
      public bool AllowedNull
      {
        get { return m_allowedNull; }
        set { m_allowedNull = value; }
      }

      /// <summary>
      /// Resource-Tag der per Resources angehängten nicht zulässigen Zeichen (Config_Symbols.resx)
      /// </summary>
      public string InvalidCharTag
      {
        get { return m_invalidCharTag; }
        set { m_invalidCharTag = value; }
      }

      /// <summary>
      /// nicht zulässige Zeichen - für Layer allgemein
      /// </summary>
      public string InvalidChar
      {
        get { return m_invalidChar; }
        set { m_invalidChar = value; }
      }

      /// <summary>
      /// Minimalwert für die Eingabe eines Integer- oder Float-Wertes
      /// </summary>
      public long? MinValue
      {
        get { return m_minValue; }
        set { m_minValue = value; }
      }

      /// <summary>
      /// Maximalwert für die Eingabe eines Integer- oder Float-Wertes
      /// </summary>
      public long? MaxValue
      {
        get { return m_maxValue; }
        set { m_maxValue = value; }
      }

      /// <summary>
      /// Text, der bei Drücken der Entf-Taste übergeben wird
      /// </summary>
      public string DeleteKeyText
      {
        get { return m_deleteKeyText; }
        set { m_deleteKeyText = value; }
      }

      /// <summary>
      /// Wert, der bei Drücken der Entf-Taste übergeben wird
      /// </summary>
      public int? DeleteKeyValue
      {
        get { return m_deleteKeyValue; }
        set { m_deleteKeyValue = value; }
      }

      /// <summary>
      /// Beim Drücken der Entf-Taste wird die Auswahl aufgehoben
      /// </summary>
      public bool DeleteTextValue
      {
        get { return m_deleteTextValue; }
        set { m_deleteTextValue = value; }
      }
    #endregion

    #region public-Methoden für Dictionaries
    /// <summary>
    /// Wert der Dictionary-Eingabe wird ermittelt
    /// </summary>
    /// <returns>eingegebene Dictionary-Wert als string</returns>
    public string GetStringValue()
    {
      string sRc = string.Empty;

      try
      {
        // A list selection takes priority over typed text. Any failure yields an empty string,
        // never null.
        if(SelectedValue != null)
        {
          sRc = SelectedValue.ToString();
        }
        else
        {
          sRc = Text;
        }
      }
      catch
      {
        sRc = string.Empty;
      }

      return sRc;
    }

    /// <summary>
    /// Setzen des aktuellen TextBox-Wertes mit dem übergebenen Wert
    /// </summary>
    /// <param name="oValue">Wert welcher das Controls als SelectedValue bzw. Text gesetzt werden soll</param>
    /// <returns>true wenn Fehler aufgetreten ist</returns>
    public bool SetValue( object oValue, ValueType vType)
    {
      bool bRc = false;
      object key;

      try
      {
        switch(vType)
        {
          // The value is converted to the type the list keys are expected to have. A null oValue
          // or a failed conversion throws, and the method then returns true.
          case ValueType.Text  :  key = oValue.ToString(); break;
          case ValueType.Integer : key = Convert.ToInt32(oValue); break;
          case ValueType.Float   : key = Convert.ToDouble(oValue, CultureInfo.InvariantCulture); break;
          case ValueType.Date    : key = Convert.ToDateTime(oValue); break;
          default : key = oValue; break;
        }
        SelectedValue = key;
        // SelectedValue stays null when no list entry has that key (Mono selects the first entry
        // instead, hence the comparison). The value is then shown as plain text instead.
        if (SelectedValue == null || !SelectedValue.Equals(key))
        {
          //Wenn der Wert nicht im Dropdownfeld enthalten ist, dann direkte Textübergabe
          Text = vType == ValueType.Date ? oValue.ToString() : Convert.ToString(oValue, CultureInfo.InvariantCulture);
        }
      }
      catch
      {
        bRc = true;
      }

      return bRc;
    }

    /// <summary>
    /// eingegebenen Double-Wert auslesen
    /// </summary>
    /// <returns>eingegebener Double-Wert</returns>
    public double GetDoubleValue()
    {
      double iRc = 0;

      try
      {
        if(SelectedValue != null)
        {
          // Parsing uses the invariant culture; typed text has the current culture's decimal
          // separator turned into '.' first. A failure returns 0, which cannot be told apart from
          // an entered 0.
          iRc = Convert.ToDouble(SelectedValue.ToString(),CultureInfo.InvariantCulture);
        }
        else
        {
          iRc = Convert.ToDouble(Text.Replace(CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, "."),CultureInfo.InvariantCulture);
        }
      }
      catch
      {
        iRc = 0;
      }
      return iRc;
    }

    /// <summary>
    /// eingegebenen Integer-Wert auslesen
    /// </summary>
    /// <returns>eingegebener Integer-Wert</returns>
    public int GetIntValue()
    {
      int iRc = 0;

      try
      {
        if(SelectedValue != null)
        {
          // A failure returns 0, just as an entered 0 does.
          iRc = Convert.ToInt32(SelectedValue.ToString());
        }
        else
        {
          iRc = Convert.ToInt32(Text);
        }
      }
      catch
      {
        iRc = 0;
      }

      return iRc;
    }

    /// <summary>
    /// Datenquelle für den Listitem über Tag einlesen
    /// </summary>
    /// <param name="tagList">Liste mit Parameter</param>
    /// <param name="generateNr">Nr.z.Zt. noch nicht verfügbar - wird generiert</param>
    /// <returns>true wenn Fehler aufgetreten ist</returns>
    public bool DataSourceByList( List<string> tagList, bool generateNr )
      {
        // This always reports success and changes nothing.
        return false;
      }

      #endregion

    #region protected-Methoden
      /// <summary>
      /// OnOnMouseHover-Event des Controls
      /// </summary>
      protected override void OnMouseHover( EventArgs e )
      {
        base.OnMouseHover( e );

        //enstprechende Anzeige setzen
        if ( XPicBoxControl != null )
        {
          XPicBoxControl.SetPicBoxItemByMouseHover( Name );
        }
      }
      /// <summary>
      /// OnMouseLeave_Event des Controls
      /// </summary>
      protected override void OnMouseLeave( EventArgs e )
      {
        base.OnMouseLeave( e );

        //enstprechende Anzeige setzen
        if ( XPicBoxControl != null )
        {
          XPicBoxControl.SetPicBoxItemByLeave();
        }
      }
      /// <summary>
      /// OnEnter_Event des Controls
      /// </summary>
      protected override void OnEnter( EventArgs e )
      {
        base.OnEnter( e );
        if ( XPicBoxControl != null )
        {
          XPicBoxControl.SetPicBoxItemByEnter( Name );
        }
      }

      /// <summary>
      /// Size-Changed-Event des erweiterten Controls
      /// </summary>
      protected override void OnSizeChanged( EventArgs e )
      {
        base.OnSizeChanged( e );
        // This keeps TotalWidth in step with any resize, keeping the same sum as the TotalWidth
        // setter. Example: Width 197, gap 3 and button 100 give 300.
        m_totalWidth = Width + m_buttonDistanceLeft + m_buttonWidth;
      }

      /// <summary>
      /// Eingabe im Standardtextfeld
      /// </summary>
      protected override void OnTextChanged(EventArgs e)
      {
        base.OnTextChanged( e );
        // Any edit removes the previous error, so the message only reflects the last check.
        ErrProvider.SetError( this, "" );
      }

      /// <summary>
      /// Eingabe validieren
      /// </summary>
      protected override void OnValidating(CancelEventArgs e)
      {
        base.OnValidating (e);
        // Empty text is checked only against AllowedBlank. Type checks run only on non-empty text.
        if ( Text == string.Empty )
        {
          if ( !m_allowedBlank )
          {
            
            //wenn der durchsuchen Button nicht angezeigt wird, dann Fehlermeldung
            if ( !m_showButton )
            {
              System.Media.SystemSounds.Beep.Play();
              //Hinweis übergeben
              ErrProvider.SetError( this, "Eingabe erforderlich!");
              e.Cancel = true;
            }
            else
            {
              // FindForm returns null when the control is not on a form.
              if ( FindForm().ActiveControl != null )
              {
                // Focus is moving to the browse button here, so validation is let through.
                // Otherwise the required-input error would stop the user from reaching the dialog
                // that fills the field in.
                if ( FindForm().ActiveControl.Name == "_Extended_TextBoxButton" )
                {
                  e.Cancel = false;
                }
                else
                {
                  System.Media.SystemSounds.Beep.Play();
                  //Hinweis übergeben
                  ErrProvider.SetError( this, "Eingabe erforderlich!");
                  e.Cancel = true;
                }
              }
              else
              {
                System.Media.SystemSounds.Beep.Play();
                //Hinweis übergeben
                ErrProvider.SetError( this, "Eingabe erforderlich!");
                e.Cancel = true;
              }
            }
          }
        }
        else
        {
          if ( m_inputType == ValueType.Date)
          {
              try 
              {
                Convert.ToDateTime(Text);
              }
              catch
              {
                System.Media.SystemSounds.Beep.Play();
                //Hinweis übergeben
                ErrProvider.SetError( this, "Keine gültige Datumseingabe!");
                e.Cancel = true;
              }
          }
          if ( m_inputType == ValueType.File )
          {
            //wenn der durchsuchen-Button nicht angezeigt wird, dann diese Prüfung durchführen
            bool bChk = false;
            if ( m_showButton )
            {
              if ( FindForm().ActiveControl != null )
              {
                // This is the same exception as for blank input. The existence check is skipped
                // only while focus goes to the browse button. Any other target, no active control,
                // or no button at all triggers the check.
                if ( FindForm().ActiveControl.Name == "_Extended_TextBoxButton" )
                {
                  bChk = false;
                }
                else
                {
                  bChk = true;
                }
              }
              else
              {
                bChk = true;
              }
            }
            else
            {
              bChk = true;
            }

            if ( bChk )
            {
              if ( !File.Exists( Text ) )
              {
                System.Media.SystemSounds.Beep.Play();
                //Hinweis übergeben
                ErrProvider.SetError( this, "Datei-Angabe fehlerhaft!");
                e.Cancel = true;
              }
            }
          }
          if ( m_inputType == ValueType.Folder)
          {
            //wenn der durchsuchen-Button nicht angezeigt wird, dann diese Prüfung durchführen
            bool bChk = false;
            if ( m_showButton )
            {
              if ( FindForm().ActiveControl != null )
              {
                // This applies the same rule as the file case. The folder is checked unless focus
                // is moving to the browse button.
                if ( FindForm().ActiveControl.Name == "_Extended_TextBoxButton" )
                {
                  bChk = false;
                }
                else
                {
                  bChk = true;
                }
              }
              else
              {
                bChk = true;
              }
            }
            else
            {
              bChk = true;
            }
            if ( bChk )
            {
              if ( !Directory.Exists( Text ) )
              {
                System.Media.SystemSounds.Beep.Play();
                //Hinweis übergeben
                ErrProvider.SetError( this, "Ordner-Angabe fehlerhaft!");
                e.Cancel = true;
              }
            }
          }
          if ( m_inputType == ValueType.Integer || m_inputType == ValueType.Float )
          {
            double dValue = 0;
            try 
            {
              if ( SelectedValue != null )
              {
                // A list entry is converted from SelectedValue, not from the shown text. With a
                // key/value data source the key is range-checked, not the caption.
                dValue = Convert.ToDouble(SelectedValue,CultureInfo.InvariantCulture);
              }
              else
              {
                dValue = Convert.ToDouble(Text.Replace(CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, "."),CultureInfo.InvariantCulture);
              }
              // The zero check comes first. A 0 with AllowedNull false reports only the zero
              // message, and the range is not checked.
              if ( dValue == 0 && !m_allowedNull )
              {
                System.Media.SystemSounds.Beep.Play();
                //Meldung übergeben
                ErrProvider.SetError( this, "Wert 0 nicht zulässig!");
                e.Cancel = true;
              }
              else
              {
                bool bMinMaxFlag = false;
                if ( m_minValue != null )
                {
                  // MinValue and MaxValue are long and are compared as double. When the minimum
                  // already failed, bMinMaxFlag skips the maximum check, so only one range message
                  // is shown.
                  if ( dValue < (double?)m_minValue )
                  {
                    System.Media.SystemSounds.Beep.Play();
                    if ( m_maxValue != null )
                    {
                      ErrProvider.SetError( this, "Nur Werte zwischen " + m_minValue.ToString() + " und " + m_maxValue.ToString() + " zulässig!");
                    }
                    else
                    {
                      //Hinweis übergeben
                      ErrProvider.SetError( this, "Werte < " + m_minValue.ToString() + " nicht zulässig!");
                    }
                    e.Cancel = true;
                    bMinMaxFlag = true;
                  }
                }
                if ( m_maxValue != null && !bMinMaxFlag )
                {
                  if ( dValue > (double?)m_maxValue )
                  {
                    System.Media.SystemSounds.Beep.Play();
                    if ( m_minValue != null )
                    {
                      ErrProvider.SetError( this, "Nur Werte zwischen " + m_minValue.ToString() + " und " + m_maxValue.ToString() + " zulässig!");
                    }
                    else
                    {
                      //Hinweis übergeben
                      ErrProvider.SetError( this, "Werte > " + m_maxValue.ToString() + " nicht zulässig!");
                    }
                    e.Cancel = true;
                  }
                }
              }
            }
            catch
            {
              System.Media.SystemSounds.Beep.Play();
              //Hinweis übergeben
              ErrProvider.SetError( this, "Ungültige Werteingabe!");
              e.Cancel = true;
            }

            // Input that passed is rewritten in normal form, but only when it was typed and not
            // picked from the list. Example: "007" becomes "7", "1.50" becomes "1.5".
            if ( !e.Cancel && SelectedValue == null )
            {
              Text = dValue.ToString(CultureInfo.InvariantCulture);
            }
          }
        }
      }

      /// <summary>
      /// Taste gedrückt - gilt nur bei DropDownListe
      /// </summary>
    protected override void OnKeyDown(KeyEventArgs e)
    {
      try 
      {
        if (DropDownStyle == ComboBoxStyle.DropDownList)
        {
          // The three Delete actions run in this order and do not exclude each other. When several
          // are configured, the last assignment decides the selection.
          if (e.KeyCode == Keys.Delete && m_deleteKeyValue != null)
          {
            // Assignment failures are swallowed by the empty catch, so a key value missing from
            // the list causes no error.
            SelectedValue = m_deleteKeyValue;
          }
          if (e.KeyCode == Keys.Delete && m_deleteKeyText != string.Empty)
          {
            SelectedItem = m_deleteKeyText;
          }
          if (m_deleteTextValue)
          {
            if (e.KeyCode == Keys.Delete)
            {
              SelectedItem = null;
            }
          }
        }
      }
      catch
      {
      }
      // The base handler runs after the selection change, so KeyDown subscribers already see the
      // new value.
      base.OnKeyDown(e);
    }

      /// <summary>
      /// Keypress des Controls
      /// </summary>
      protected override void OnKeyPress(KeyPressEventArgs e)
      {
        base.OnKeyPress (e);

        bool bMetaFlag = false;

        //Integergrenze beachten
        if ( m_inputType == ValueType.Integer || m_inputType == ValueType.Float)
        {
          bool bChk = false;
          // A minus sign is accepted only as the first character, when the field is still empty.
          if ( Text.Length > 0 && e.KeyChar.ToString() == "-" )
          {
            //Vorzeichen nach bereits erfolgter Eingabe nicht zulässig
            bChk = true;
          }
          else
          {
              // Control characters such as Backspace and Enter always pass, so editing keys keep
              // working.
              if ( !Char.IsDigit( e.KeyChar) && e.KeyChar.ToString() != "-" && !Char.IsControl( e.KeyChar ))
              {
                //nur wenn keine Zahl, kein Vorzeichen und auch nicht Enterkey, dann Flag setzen
                bChk = true;

                if ( m_inputType == ValueType.Float )
                {
                  //spezielle Prüfung wegen Trennzeichen
                  NumberFormatInfo numberFormatInfo = CultureInfo.CurrentCulture.NumberFormat;
                  string decimalSeparator = numberFormatInfo.NumberDecimalSeparator;
                  string groupSeparator = numberFormatInfo.NumberGroupSeparator;
                  string negativeSign = numberFormatInfo.NegativeSign;

                  string keyInput = e.KeyChar.ToString();

                  // A separator or sign under the current culture is allowed only if the text so
                  // far already parses as a number. An empty field does not parse, so a leading
                  // separator is rejected.
                  if (keyInput.Equals(decimalSeparator) || keyInput.Equals(groupSeparator) || keyInput.Equals(negativeSign))
                  {
                    try 
                    {
                      Convert.ToDouble(Text, CultureInfo.InvariantCulture);
                      bChk = false;
                    }
                    catch
                    {
                      bChk = true;
                    }
                  }
                }
              }
          }

          // A rejected key is swallowed through Handled and the reason is shown. bMetaFlag stops
          // the later checks from clearing this message.
          if ( bChk )
          {
            System.Media.SystemSounds.Beep.Play();
            e.Handled = true;
            if ( m_inputType == ValueType.Float )
            {
              //Hinweis übergeben
              ErrProvider.SetError( this, "Nur Eingabe einer Gleitkommazahl zulässig!");
            }
            else
            {
              //Hinweis übergeben
              ErrProvider.SetError( this, "Nur Eingabe einer Ganzzahl zulässig!");
            }
            bMetaFlag = true;
          }
          else
          {
            ErrProvider.SetError( this, "");
          }
        }
        if ( m_inputType == ValueType.Text )
        {
          // The forbidden set comes from InvalidChar or from the resource loaded in SetResValues.
          // Empty or null means every character is allowed.
          if ( m_invalidChar != string.Empty && m_invalidChar != null && !bMetaFlag )
          {
            if ( Common.IsInvalidText(e.KeyChar, m_invalidChar ))
            {
              System.Media.SystemSounds.Beep.Play();
              e.Handled = true;
              //Hinweis übergeben
              ErrProvider.SetError( this, "Folgende Zeichen sind nicht zulässig: " + Common.InvalidLayerChars);
              bMetaFlag = true;
            }
          }
          if ( !bMetaFlag )
          {
            ErrProvider.SetError( this, "");
          }
        }
        // Reaching MaxLength only sets a message here. The key itself is not suppressed by this
        // check.
        if ( MaxLength > 0 )
        {
          if ( Text.Length >= MaxLength)
          {
            //Hinweis übergeben
            ErrProvider.SetError( this, "Eingabe auf " + MaxLength.ToString() + " Zeichen begrenzt!");
            bMetaFlag = true;
          }
          else
          {
            if ( !bMetaFlag )
            {
              ErrProvider.SetError( this, "");
            }
          }
        }
      }

      #endregion

    #region Button-Events
      /// <summary>
      /// Buttonklick
      /// </summary>
      private void textBoxbutton_Click (object sender, EventArgs e)
      {
        // With ShowDialog false the button stays visible but does nothing.
        if ( !m_showDialog )
        {
          return;
        }
        if ( m_inputType == ValueType.File )
        {
          // OpenFileDialog instantiieren 
          OpenFileDialog dlgFile = new OpenFileDialog() ;

          //Parameter übergeben
          dlgFile.Title = m_dialogTitle;
          dlgFile.Filter = m_dialogFilter;
          if ( Text != string.Empty )
          {
            // An existing Text is preselected as the file name in the file dialog.
            dlgFile.FileName = Text;
          }


          //Dialog anzeigen lassen und auf das OK-Ergebnis prüfen
          if ( dlgFile.ShowDialog() == DialogResult.OK)
          {
            //Ausgewählten Dateinamen dem Textfeld übergeben
            Text = dlgFile.FileName;
          }
          else
          {
            //Fokus setzen auf das Editfeld
            FindForm().ActiveControl = this;
          }
        }
        if ( m_inputType == ValueType.Folder )
        {
          //FolderBrowserDialog instantiieren
          FolderBrowserDialog dlgDir = new FolderBrowserDialog(); 

          //Parameter übergeben
          dlgDir.Description = m_dialogDescription;
          if ( Text != string.Empty )
          {
            // An existing Text is handed over as the start path of the folder dialog.
            dlgDir.SelectedPath = Text;
          }

          //Dialog anzeigen lassen und auf das OK-Ergebnis prüfen
          if ( dlgDir.ShowDialog() == DialogResult.OK)
          {
            //Ausgewählten Ordner dem Textfeld übergeben
            Text = dlgDir.SelectedPath;
          }
          else
          {
            //Fokus setzen auf das Editfeld
            FindForm().ActiveControl = this;
          }
        }
      }
    #endregion 

    #region OnVisibleChanged-Event
      /// <summary>
      /// OnVisibleChanged-Event des Controls
      /// </summary>
      protected override void OnVisibleChanged( EventArgs e )
      {
        base.OnVisibleChanged( e );
        //Button erzeugen - wenn erwünscht
        ShowTextBoxButton();
      }
    #endregion

    #region OnLeave
      protected override void OnLeave(EventArgs e)
      {
        base.OnLeave(e);
      
        // Leaving the field clears the error mark, even when validation failed.
        ErrProvider.SetError( this, "");
      }
      #endregion

    #region private-Methoden
    /// <summary>
    /// Buttonanzeige
    /// </summary>
    private void ShowTextBoxButton()
      {
        // This runs from the constructor and on every visibility change. The button is created
        // once and then only shown, resized and moved.
        if ( m_showButton )
        {
          //den Button erstmalig erzeugen
          if ( TextBoxButton == null )
          {
            InitButton();
          }

          // Each run attaches a fresh ToolTip to the button.
          if ( m_buttonToolTipText != "" )
          {
            //Tooltip anhängen
            ToolTip newToolTip = new ToolTip();
            newToolTip.SetToolTip( TextBoxButton, m_buttonToolTipText );
          }

          //das Button-Feld zeichnen
          if ( TextBoxButton != null )
          {
            //sichtbar machen
            TextBoxButton.Visible = Visible;
            //Größeneigenschaft
            TextBoxButton.Size = new Size( m_buttonWidth, m_buttonHeight );
            //Locationeigenschaft
            TextBoxButton.Location = new Point(Location.X + m_buttonDistanceLeft + Width , Location.Y + m_buttonDistanceTop );
            //im Vordergrund
            TextBoxButton.BringToFront();
          }
        }
        else
        {
          // Hiding keeps the button instance. ShowButton false drops the reference through its
          // setter.
          if ( TextBoxButton != null )
          {
            //das Button-Feld nicht anzeigen
            TextBoxButton.Visible = false;
          }
        }
      }

      /// <summary>
      /// Buttoninitialisierung der Textbox
      /// </summary>
      private void InitButton()
      {
          TextBoxButton = new Button();
          //Buttontext
          TextBoxButton.Text = m_buttonText;
          //Tag übernehmen
          TextBoxButton.Tag = m_buttonTag;

          //Anzeigewerte vor Zeichenung initialisieren
          TextBoxButton.Location = new Point(0,0);
          // Validation looks up this exact name to tell whether focus is moving to the browse
          // button. If it is renamed, the checks in OnValidating no longer recognise the button,
          // and leaving an empty or unchecked field to browse gets cancelled.
          TextBoxButton.Name = "_Extended_TextBoxButton";  
          //Größeneigenschaft
          TextBoxButton.Size = new Size( m_buttonWidth, m_buttonHeight );
          //Backgroundeigenschaft
          TextBoxButton.BackColor = Color.Transparent;
          TextBoxButton.UseVisualStyleBackColor = true;
          //Anker-Eigenschaft
          TextBoxButton.Anchor = m_buttonAnchor;
          //Controls - Hinzufügen des Buttonfeldes ( allgemein für ein Windows-Control )
          Parent.Controls.Add( TextBoxButton );
          TextBoxButton.Click += new EventHandler (textBoxbutton_Click);
      }
      #endregion

      #region IExtendedControl

      /// <summary>
      /// Each kind selects the checks in OnValidating and OnKeyPress. File and Folder also select
      /// the dialog opened by the button.
      /// </summary>
      public enum ValueType
      {
        Text,
        Integer,
        Float,
        Date,
        File,
        Folder
      }

      public ResourceManager ResManager
      {
        set
        {
          // This is a single shared manager in Common, so setting it here affects every control
          // that uses Common.
          Common.ResManager = value;
        }
      }

      public bool SetResValues(ResourceManager resManager)
      {
        bool bRc = false;

        try
        {
          // The manager is set first because all the lookups below read it.
          Common.ResManager = resManager;

          if (Tag != null)
          {
            bRc = Common.SetToolTipByTag(this, Tag.ToString());
          }

          // bRc is overwritten by each step. The result reflects only the last assignment, or true
          // if an exception occurred.
          bRc = Common.GetRestValueByTag(m_buttonTag, ref m_buttonText, ref m_buttonToolTipText);
          bRc = Common.GetRestValueByTag(m_dialogTag, ref m_dialogDescription, ref m_dialogTitle, ref m_dialogFilter);
          // The forbidden characters are replaced by the resource value, even when InvalidChar was
          // set directly.
          m_invalidChar = Common.GetRestValueByTag(m_invalidCharTag);

          if (m_datasourceTag != string.Empty)
          {
            // GenerateKeys picks integer keys and otherwise string keys. This decides the key type
            // that SetValue and GetIntValue have to match.
            if (m_generateKeys)
            {
              Dictionary<int, string> keydir = Common.GetIntKeyDictionaryByTag(m_datasourceTag);
              // The dictionary is bound through a BindingSource so that its KeyValuePair entries
              // become list items.
              DataSource = new BindingSource(keydir, null);
            }
            else
            {
              Dictionary<string, string> strdir = Common.GetStringKeyDictionaryByTag(m_datasourceTag);
              DataSource = new BindingSource(strdir, null);
            }
            
            // "Value" and "Key" are the KeyValuePair property names. The caption is shown and the
            // key becomes SelectedValue.
            DisplayMember = "Value";
            ValueMember = "Key";

          }
        }
        catch
        {
          bRc = true;
        }

        return bRc;
      }
    #endregion
  }
}
