using System;

namespace Belnotor.Applications.PMplus.PMplusIntro
{
  /// <summary>
  /// A resource text split at the first '|' into the text and the extra (tooltip) text.
  /// Without '|' the whole text is the text and the extra text is empty.
  /// </summary>
  public class ResValue
  {
    private String m_text = String.Empty;
    private String m_extra = String.Empty;

    public ResValue(String resText)
    {
      int xSep = resText.IndexOf('|');
      if (xSep > -1)
      {
        m_text = resText.Substring(0, xSep);
        m_extra = resText.Substring(xSep + 1);
      }
      else
      {
        m_text = resText;
      }
    }

    public String TesValueText
    {
      get { return m_text; }
    }

    public String ResValueExtra
    {
      get { return m_extra; }
    }
  }
}
