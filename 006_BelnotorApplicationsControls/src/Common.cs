/*
 * Static helpers for a WinForms control library: resource-backed text lookup, splitting of
 * pipe-separated resource strings, placeholder replacement, character checks on input, numeric
 * parsing of user text, and summing of control positions up the parent chain. Every resource
 * lookup goes through the shared ResManager field and puts a prefix before the tag, by default
 * "str", so tag "12" reads resource "str12". A resource value may hold a main text and an
 * alternate text separated by "|". The Set... methods put the first part into Text and the second
 * into a tooltip. Many methods catch every exception and report it through a bool or a fallback
 * value instead of throwing.
 */
using System;
using System.Drawing;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using System.Collections.Generic;
using System.Text.RegularExpressions;
using System.Text;

namespace Belnotor.Applications.Controls
{
    internal class Common
    {
        /// <summary>
        /// Characters rejected by IsInvalidLayer: the listed punctuation plus two more characters
        /// built from their codes with Convert.ToChar.
        /// </summary>
        public static string InvalidLayerChars = "<>/:;?*|,=`" + Convert.ToChar(34).ToString() + Convert.ToChar(92).ToString();


        /// <summary>
        /// Shared by every lookup here and assigned by ErrorData.SetResValues; it must be set
        /// before any GetRestValueByTag call with a non-empty tag, otherwise calling GetString on
        /// null throws a NullReferenceException.
        /// </summary>
        public static System.Resources.ResourceManager ResManager = null;

        #region Über den Tag
        /// <summary>
        /// Entnimmt aus den Ressourendaten den Wert zu einem Tag
        /// </summary>
        /// <param name="tagValue">Der Wert des Tag</param>
        /// <returns> der Text oder der Alternativtext</returns>
        public static string GetRestValueByTag(string tagValue, string defaultValue) 
        {
            // The single-tag lookup yields null for a missing resource; IsNullOrEmpty catches both
            // null and an empty resource text, so either falls back to defaultValue.
            string tempString = string.Empty;
            tempString = GetRestValueByTag(tagValue);
            if (string.IsNullOrEmpty(tempString))
            {
                tempString = defaultValue;
            }
            return tempString;
        }

        /// <summary>
        /// Entnimmt aus den Ressourendaten den Wert zu einem Tag
        /// </summary>
        /// <param name="tagValue">Der Wert des Tag</param>
        /// <returns> der Text oder der Alternativtext</returns>
        public static string GetRestValueByTag(string tagValue)
        {
            string restValue = string.Empty;

            // Only an empty tag short-circuits. For a missing key ResourceManager.GetString
            // returns null, which is passed back unchanged, so callers must handle null as well as
            // an empty string.
            if (tagValue != string.Empty)
            {
                tagValue = "str" + tagValue;
                restValue = ResManager.GetString(tagValue);
            }
            else
            {
                restValue = string.Empty;
            }

            return restValue;
        }

        /// <summary>
        /// Entnimmt aus den Ressourendaten in Abhängkeit zum Tag Text und Alternativtext
        /// wenn Text vorhanden
        /// </summary>
        /// <param name="tagValue">Der Wert dar Tags</param>
        /// <param name="textValue1">An diese Stelle wird Der Text geliefert</param>
        /// <param name="textValue2">An diese Stelle wird der Alternativtext geliefert</param>
        /// <returns>true wenn erfolgreich</returns>
        /// 
        public static bool GetRestValueByTag(string tagValue, ref string textValue1, ref string textValue2)
        {
            // Uses the default "str" prefix; the overload with a prefix parameter does the
            // splitting.
            return GetRestValueByTag(tagValue, ref textValue1, ref textValue2, "str");
        }
        /// <summary>
        /// Entnimmt aus den Ressourendaten in Abhängkeit zum Tag Text und Alternativtext
        /// wenn Text vorhanden
        /// </summary>
        /// <param name="tagValue">Der Wert dar Tags</param>
        /// <param name="textValue1">An diese Stelle wird Der Text geliefert</param>
        /// <param name="textValue2">An diese Stelle wird der Alternativtext geliefert</param>
        /// <returns>true wenn erfolgreich</returns>
        /// 
        public static bool GetRestValueByTag(string tagValue, ref string textValue1, ref string textValue2, string prfValue)
        {
            bool restValue = false;
            string tempString = string.Empty;
            string tempRest = string.Empty;
            // Returns true only when a resource exists for prefix plus tag. Empty parts leave the
            // caller's ref values untouched, so callers preset them with defaults, as
            // PicBoxData.SetResValues does.
            if (tagValue != string.Empty)
            {
                tagValue = prfValue + tagValue;
                tempRest = ResManager.GetString(tagValue);
                if (tempRest != null)
                {
                    restValue = true;

                    // Example: "Open|Opens a file" sets textValue1 to "Open" and textValue2 to
                    // "Opens a file"; "|Opens a file" leaves textValue1 as it was. Only the first
                    // "|" splits, so "A|B|C" gives "A" and "B|C".
                    int intSeperator = tempRest.IndexOf("|");
                    if (intSeperator > -1)
                    {
                        tempString = tempRest.Substring(0, intSeperator);
                        if (tempString != "")
                        {
                            textValue1 = tempString;
                        }

                        tempString = tempRest.Substring(intSeperator + 1);
                        if (tempString != "")
                        {
                            textValue2 = tempString;
                        }
                    }
                    else
                    {
                        // Without a separator the whole value is assigned, so an empty resource
                        // string does overwrite textValue1 with an empty string, unlike the split
                        // branch.
                        textValue1 = tempRest;
                    }
                }
                else
                {
                    restValue = false;
                }
            }
            else
            {
                restValue = false;
            }

            return restValue;
        }
        /// <summary>
        /// Entnimmt aus den Ressourendaten in Abhängkeit zum Tag Text und Alternativtext
        /// wenn Text vorhanden
        /// </summary>
        /// <param name="tagValue">Der Wert dar Tags</param>
        /// <param name="textValue1">An diese Stelle wird Der Text geliefert</param>
        /// <param name="textValue2">An diese Stelle wird der Alternativtext geliefert</param>
        /// <returns>true wenn erfolgreich</returns>
        public static bool GetRestValueByTag(string tagValue, ref string textValue1, ref string textValue2, ref string textValue3)
        {
            // Same steps as the prefixed overload, but the prefix is fixed to "str" and the value
            // is split into up to three parts on its first two separators.
            bool restValue = false;
            string tempString = string.Empty;
            string tempRest = string.Empty;
            if (tagValue != string.Empty)
            {
                tagValue = "str" + tagValue;
                tempRest = ResManager.GetString(tagValue);
                if (tempRest != null)
                {
                    restValue = true;

                    int intSeperator = tempRest.IndexOf("|");
                    if (intSeperator > -1)
                    {
                        tempString = tempRest.Substring(0, intSeperator);
                        if (tempString != "")
                        {
                            textValue1 = tempString;
                        }

                        // The search starts one past the first separator. A result of -1 fails the
                        // greater-than test, and the two-part branch runs. Example: "A|B|C" has
                        // separators at 1 and 3, so the middle part is Substring(2, 3 - 1 - 1) =
                        // "B" and the tail is "C"; "A|B|C|D" puts "C|D" into textValue3.
                        int intSeperatorSecond = tempRest.IndexOf("|", intSeperator + 1);
                        if (intSeperatorSecond > intSeperator)
                        {
                            tempString = tempRest.Substring(intSeperator + 1, intSeperatorSecond - intSeperator - 1);

                            if (tempString != "")
                            {
                                textValue2 = tempString;
                            }

                            tempString = tempRest.Substring(intSeperatorSecond + 1);
                            if (tempString != "")
                            {
                                textValue3 = tempString;
                            }
                        }
                        else
                        {
                            tempString = tempRest.Substring(intSeperator + 1);
                            if (tempString != "")
                            {
                                textValue2 = tempString;
                            }
                        }

                    }
                    else
                    {
                        textValue1 = tempRest;
                    }
                }
                else
                {
                    restValue = false;
                }
            }
            else
            {
                restValue = false;
            }

            return restValue;
        }

        /// <summary>
        /// Setzt den Alternativtext einer ToolTipp für von einem Control anhand von Ressourcedaten
        /// </summary>
        /// <param name="ctl">Das betreffende Control</param>
        /// <param name="tagValue">Der Wert der Tags</param>
        /// <returns>false wenn Erfolg</returns>
        public static bool SetToolTipByTag(Control ctl, string tagValue)
        {
            // Only the alternate text is used; the main part is read into tempString and dropped.
            // The return value is what the lookup returned (true when the resource exists), or
            // true when an exception is caught.
            bool restValue = false;
            string tempString = string.Empty;
            string tempRest = string.Empty;
            try
            {
                if (tagValue != string.Empty)
                {
                    restValue = GetRestValueByTag(tagValue, ref tempString, ref tempRest);
                    if (tempRest != string.Empty)
                    {
                        // A new ToolTip component is created on each call and is not kept in any
                        // field here.
                        ToolTip tt = new ToolTip();
                        tt.SetToolTip(ctl, tempRest);
                    }
                }
            }
            catch
            {
                restValue = true;
            }
            return restValue;
        }

        /// <summary>
        /// Belegt Texte und ToolTipp eines Controls mit Ressormedaten
        /// </summary>
        /// <param name="ctl">Das betreffende Control</param>
        /// <returns>false wenn Erfolg</returns>
        public static bool SetControlResStringsbyControl(Control ctl)
        {
            bool restValue = false;
            try
            {
                // The control's Tag, turned into a string, is the resource tag. A null Tag skips
                // everything and returns false.
                if (ctl.Tag != null)
                {
                    string tempRest = string.Empty;
                    string tempString = string.Empty;
                    // Empty parts leave Text unchanged and add no tooltip, so a resource of
                    // "|Hint" sets only the tooltip.
                    restValue = GetRestValueByTag(ctl.Tag.ToString(), ref tempString, ref tempRest);

                    if (tempString != string.Empty)
                    {
                        ctl.Text = tempString;
                    }

                    if (tempRest != string.Empty)
                    {
                        ToolTip tt = new ToolTip();
                        tt.SetToolTip(ctl, tempRest);
                    }
                }
            }
            catch
            {
                restValue = true;
            }
            return restValue;
        }

        /// <summary>
        /// Belegt Texte und ToolTipp eines ToolStripItems mit Ressormedaten
        /// </summary>
        /// <param name="tStripItem">Das betreffende Control</param>
        /// <returns>false wenn Erfolg</returns>
        public static bool SetToolStripResStringsbyControl(ToolStripItem tStripItem)
        {
            bool restValue = false;
            try
            {
                // Unlike the Control overload, a null Tag throws here and the catch reports true;
                // an empty Tag returns false without a lookup.
                if (tStripItem.Tag.ToString() != string.Empty)
                {
                    string tempRest = string.Empty;
                    string tempString = string.Empty;
                    restValue = GetRestValueByTag(tStripItem.Tag.ToString(), ref tempString, ref tempRest);

                    if (tempString != string.Empty)
                    {
                        tStripItem.Text = tempString;
                    }

                    if (tempRest != string.Empty)
                    {
                        // ToolStripItem carries its own ToolTipText, so no ToolTip component is
                        // needed.
                        tStripItem.ToolTipText = tempRest;
                    }
                }
            }
            catch
            {
                restValue = true;
            }
            return restValue;
        }

        /// <summary>
        /// Belegt Texte und ToolTipp eines ToolStripItems mit Ressormedaten
        /// </summary>
        /// <param name="tStripItem">Das betreffende Control</param>
        /// <returns>false wenn Erfolg</returns>
        public static bool SetToolStripResStringsbyControl(ToolStripMenuItem tStripItem)
        {
            bool restValue = false;
            try
            {
                // Same steps as the ToolStripItem overload; ToolStripMenuItem derives from
                // ToolStripItem, and this overload is picked when the static type is the menu
                // item.
                if (tStripItem.Tag.ToString() != string.Empty)
                {
                    string tempRest = string.Empty;
                    string tempString = string.Empty;
                    restValue = GetRestValueByTag(tStripItem.Tag.ToString(), ref tempString, ref tempRest);

                    if (tempString != string.Empty)
                    {
                        tStripItem.Text = tempString;
                    }

                    if (tempRest != string.Empty)
                    {
                        tStripItem.ToolTipText = tempRest;
                    }
                }
            }
            catch
            {
                restValue = true;
            }
            return restValue;
        }


        /// <summary>
        /// Erstellt Texte als eine Liste, ersetzt diese und weißt sie einem Control zu
        /// </summary>
        public static bool SetTextResStringsbyList(Control ctl, List<string> tagValues, List<string> replaceValues, short addText)
        {
            bool restValue = false;

            try
            {
                // Each tag adds one line: its main text with #n# placeholders filled from
                // replaceValues. The tag "0" is a line-break marker, not a resource.
                if (tagValues.Count > 0)
                {
                    string result = string.Empty;

                    foreach (string tg in tagValues)
                    {
                        if (tg != "0")
                        {
                            String restText1 = string.Empty;
                            String restText2 = string.Empty;

                            restValue = GetRestValueByTag(tg, ref restText1, ref restText2);
                            if (restText1 != string.Empty)
                            {
                                restText1 = GetReplaceStringByList(restText1, replaceValues);
                            }
                            if (restText2 != string.Empty)
                            {
                                restText2 = GetReplaceStringByList(restText2, replaceValues);
                                // Every tag with an alternate text creates another ToolTip on the
                                // same control, and each holds its own text.
                                ToolTip tt = new ToolTip();
                                tt.SetToolTip(ctl, restText2);

                            }
                            // Lines are joined with NewLine, and the first text gets no leading
                            // one. Example: tags "10", "0", "11" with texts "A" and "B" give "A" +
                            // NewLine + NewLine + "B", so "0" yields a blank line.
                            if (result != string.Empty)
                            {
                                result = result + Environment.NewLine + restText1;
                            }
                            else
                            {
                                result = result + restText1;
                            }

                        }
                        else
                        {
                            // A "0" appends NewLine even while result is empty, so a leading "0"
                            // puts a line break before the first text, and that text then adds
                            // another.
                            result = result + Environment.NewLine;
                        }



                    }
                    if (result != string.Empty)
                    {
                        // addText picks the mode: 0 replaces, 1 appends after one line break, and
                        // any other value appends after an empty line. An empty current Text is
                        // always replaced, and an empty result leaves Text unchanged.
                        if (addText == 0 || ctl.Text == string.Empty)
                        {
                            ctl.Text = result;
                        }
                        else if (addText == 1)
                        {
                            ctl.Text = ctl.Text + Environment.NewLine + result;
                        }
                        else
                        {
                            ctl.Text = ctl.Text + Environment.NewLine + Environment.NewLine + result;

                        }

                    }
                }


            }
            catch
            {
                restValue = true;

            }
            // Returns the last lookup's result (true when found), or true after any exception,
            // including a null tagValues list.
            return restValue;
        }
        #endregion

        #region String-Funktionen

        /// <summary>
        /// Ersetzt in einen Text Ressourcedaten aus einer Liste
        /// 
        /// Der Text ist wie folgt aufgebaut: "Das ist ein #1#"
        /// "#1#" wird durch das Element 1 der Liste ersetzt
        /// "#2#" wird durch das Element 2 der Liste ersetzt
        /// </summary>
        /// <param name="strValue">Der Text</param>
        /// <param name="strValues">Die Liste</param>
        /// <returns>Der Text mit ersetzem Werten</returns>
        public static string GetReplaceStringByList(string strValue, List<String> strValues)
        {
            // Placeholders are 1-based with # on both sides. Example: "Value #1# of #2#" with
            // ["3", "5"] gives "Value 3 of 5". Placeholders that have no list element stay in the
            // text.
            string result = strValue;
            try
            {
                int i = 1;
                foreach (string str in strValues)
                {
                    result = result.Replace("#" + i.ToString() + "#", str);
                    i++;
                }
            }
            catch
            {
                // On an exception, such as a null list, the unchanged input is returned.
                result = strValue;
            }
            return result;

        }

        /// <summary>
        /// Bilde aus alle Strings, welche durch Pipezeichen getrennt sind, eine Dictionary.
        /// Schlüssel ist integer und Wert ist string
        /// </summary>
        /// <param name="tagValue">Der Tag des gesplitteten Strings</param>
        /// <returns>Die Liste</returns>
        public static Dictionary<int, string> GetIntKeyDictionaryByTag(string tagValue)
        {
            Dictionary<int, string> restList = new Dictionary<int, string>();
            try
            {
                // Keys are the 0-based positions of the pieces, and empty pieces are kept: "a||b"
                // gives {0:"a", 1:"", 2:"b"}. For a missing resource the value is null, IndexOf
                // throws, and the catch returns the empty dictionary.
                string strValue = GetRestValueByTag(tagValue);
                if (strValue != string.Empty)
                {
                    int intDoit = 0;
                    int intStart = 0;
                    int intEntry = 0;

                    while (intDoit >= 0)
                    {
                        // Each pass takes the text up to the next "|". When none is left, IndexOf
                        // returns -1, the rest is added, and the loop ends on the negative index.
                        // Trace for "a|b": index 1 adds "a" and moves start to 2; then -1 adds
                        // "b".
                        intDoit = strValue.IndexOf("|", intStart);
                        if (intDoit > 0)
                        {
                            restList.Add(intEntry, strValue.Substring(intStart, intDoit - intStart));
                        }
                        else
                        {
                            restList.Add(intEntry, strValue.Substring(intStart, strValue.Length - intStart));

                        }
                        intStart = intDoit + 1;
                        intEntry++;
                    }
                }
            }
            catch
            {

            }

            return restList;
        }

        public static List<String> GetStringListByTag(string tagValue)
        {
            // An empty prefix means the tag is used as given.
            return GetStringListByTag(tagValue, string.Empty);
        }


        /// <summary>
        /// Bilde aus alle Strings, welche durch Pipezeichen getrennt sind, eine Liste
        /// </summary>
        /// <param name="tagValue">Der Tag des gesplitteten Strings</param>
        /// <returns>Die Liste</returns>
        public static List<String> GetStringListByTag(string tagValue, string prfValue)
        {
            List<String> restList = new List<String>();
            try
            {
                // The prefix goes before the tag, and GetRestValueByTag then adds "str" in front,
                // so prefix "x" and tag "5" read resource "strx5".
                if (prfValue != string.Empty)
                {
                    tagValue = prfValue + tagValue;
                }
                string strValue = GetRestValueByTag(tagValue);
                if (strValue != string.Empty)
                {
                    int intDoit = 0;
                    int intStart = 0;
                    string tempString = string.Empty;

                    while (intDoit >= 0)
                    {
                        intDoit = strValue.IndexOf("|", intStart);
                        if (intDoit > 0)
                        {
                            tempString = strValue.Substring(intStart, intDoit - intStart);
                        }
                        else
                        {
                            tempString = strValue.Substring(intStart, strValue.Length - intStart);

                        }
                        // Unlike the integer-key dictionary, empty pieces are dropped: "a||b"
                        // gives ["a", "b"].
                        if (tempString != string.Empty)
                        {
                            restList.Add(tempString);

                        }
                        intStart = intDoit + 1;

                    }
                }
            }
            catch
            {
                // A missing resource makes IndexOf throw on null, so the method returns null here
                // rather than an empty list, and callers must check for null.
                restList = null;
            }

            return restList;
        }


        public static Dictionary<String, String> GetStringKeyDictionaryByTag(string tagValue)
        {
            return GetStringKeyDictionaryByTag(tagValue, string.Empty);
        }


        /// <summary>
        /// Bilde aus alle Strings, welche durch Pipezeichen getrennt sind, eine Dictionary.
        /// Schlüssel ist string und Wert ist string
        /// </summary>
        /// <param name="tagValue">Der Tag des gesplitteten Strings</param>
        /// <returns>Das Dictionary</returns>
        public static Dictionary<String, String> GetStringKeyDictionaryByTag(string tagValue, string prfValue)
        {
            Dictionary<String, String> restList = new Dictionary<String, String>();
            try
            {
                if (prfValue != string.Empty)
                {
                    tagValue = prfValue + tagValue;
                }
                // Pieces pair up alternately as key and value: "k1|v1|k2|v2" gives {k1: v1, k2:
                // v2}. Empty pieces are skipped and do not shift the pairing. A last key without a
                // value is dropped.
                string strValue = GetRestValueByTag(tagValue);
                if (strValue != string.Empty)
                {
                    int intDoit = 0;
                    int intStart = 0;
                    string tempString = string.Empty;
                    string tempKey = string.Empty;

                    while (intDoit >= 0)
                    {
                        intDoit = strValue.IndexOf("|", intStart);
                        if (intDoit > 0)
                        {
                            tempString = strValue.Substring(intStart, intDoit - intStart);
                        }
                        else
                        {
                            tempString = strValue.Substring(intStart, strValue.Length - intStart);

                        }
                        if (tempString != string.Empty)
                        {
                            if (tempKey == string.Empty)
                            {
                                tempKey = tempString;

                            }
                            else
                            {
                                // Dictionary.Add throws on a repeated key; the empty catch then
                                // returns the pairs added before it. A missing resource likewise
                                // ends in the catch with an empty dictionary.
                                restList.Add(tempKey, tempString);
                                tempKey = string.Empty;
                            }


                        }
                        intStart = intDoit + 1;

                    }
                }
            }
            catch
            {

            }

            return restList;
        }
        #endregion

        #region Eingabeprüfungen

        /// <summary>
        /// True when any character of the text is in InvalidLayerChars. Once a match is found,
        /// later characters are no longer tested. An empty text counts as valid, and a null text
        /// throws.
        /// </summary>
        public static bool IsInvalidLayer(string strValue)
        {
            bool result = false;
            if (strValue.Length > 0)
            {
                for (int i = 0; i < strValue.Length; i++)
                {
                    if (result == false)
                    {
                        result = IsInvalidLayer(strValue[i]);
                    }
                }
            }
            return result;

        }


        /// <summary>
        /// Same scan as IsInvalidLayer, but against the caller's set of characters.
        /// </summary>
        public static bool IsInvalidText(string strInput, string strInvalidChar)
        {
            bool result = false;

            if (strInput.Length > 0)
            {
                for (int i = 0; i < strInput.Length; i++)
                {
                    if (result == false)
                    {
                        char chr = strInput[i];
                        result = strInvalidChar.Contains(chr);
                    }

                }
            }


            return result;
        }

        public static bool IsInvalidText(char chrInput, string strInvalidChar)
        {
            return strInvalidChar.Contains(chrInput);



        }

        public static bool IsInvalidLayer(char chrValue)
        {
            return InvalidLayerChars.Contains(chrValue);



        }
        #endregion

        #region Berechnungen

        /// <summary>
        /// Berechnet die aktuelle Location eines Controls auf dem Benutzerbildschirm aus
        /// als ausgehend vom aktuelle Contril aufwärt alle Controls und Parents verlassen wurden.
        public static bool GetControlLocation(System.Windows.Forms.Control ctrl, ref int locationX, ref int locationY)
        {
            // Adds the control's Location to that of every ancestor, then subtracts the topmost
            // ancestor's Location, giving the position inside the topmost container. Example: a
            // button at (10,20) in a panel at (5,5) on a form at (100,200) sums to (115,225) and
            // ends at (15,25). Returns false on success and true on an exception, such as a null
            // control.
            bool restBool = false;
            try
            {
                locationX = ctrl.Location.X;
                int parentX = 0;
                locationY = ctrl.Location.Y;
                int parentY = 0;
                do
                {
                    if (ctrl.Parent != null)
                    {
                        ctrl = ctrl.Parent;
                        locationX = locationX + ctrl.Location.X;
                        locationY = locationY + ctrl.Location.Y;

                        // Overwritten on each step, so after the loop it holds the topmost
                        // ancestor's Location. Without a parent it stays 0, and the result is the
                        // control's own Location.
                        parentX = ctrl.Location.X;
                        parentY = ctrl.Location.Y;
                    }
                    else
                    {
                        ctrl = null;
                    }
                } while (ctrl != null);
                //  Da der erste Schritt als falsche "Gesamtposition" hinzuaddiert wird
                // wird diese wieder subtrahiert
                locationX = locationX - parentX;
                locationY = locationY - parentY;

            }

            catch
            {
                restBool = true;
            }

            return restBool;
        }



        /// <summary>
        /// Entfernt aus einem String alle Werte, die keine Zahlenwerte
        /// </summary>
        /// <param name="subjectString">Der Text</param>
        /// <returns>Der Zahlenwert als Text</returns>
        public static string GetNumericStringByString(string subjectString)
        {
            // Only the first character decides the sign, so " -5" gives "5". Commas become dots,
            // then the first run of digits with an optional fraction is kept. Example: "-12,5 mm"
            // becomes "12.5" and then "-12.5". An empty or null input throws at Substring and
            // yields "0".
            string restString = "0";
            try
            {
                string vorzeichen = subjectString.Substring(0, 1);
                subjectString = subjectString.Replace(",", ".");
                // With no digits the match is empty and the text becomes "". For input starting
                // with "-", Substring then throws and "0" is returned; otherwise "" is returned.
                subjectString = Regex.Match(subjectString, @"[0-9]+(?:\.[0-9]+)?").ToString();

                restString = subjectString.Replace(",", ".");
                if (vorzeichen == "-")
                {
                    if (restString.Substring(0, 1) != "-")
                    {
                        restString = "-" + restString;
                    }
                }


            }
            catch
            {
                restString = "0";

            }
            return restString;
        }


        public static double GetDoubleByString(string subjectString, ref bool typeError)
        {
            double restValue = 0;
            try
            {
                subjectString = subjectString.Replace(",", ".");
                restValue = Convert.ToDouble(Regex.Match(subjectString, @"[0-9]+(?:\.[0-9]+)?").ToString(), System.Globalization.CultureInfo.InvariantCulture);
                typeError = false;

            }
            catch
            {
                typeError = true;
                restValue = 0;

            }

            return restValue;

        }

        /// <summary>
        /// Entfernt aus einem String alle Werte, die aus der Liste kommen
        /// </summary>
        /// <param name="subjectString">Der Text</param>
        /// <param name="validStrings">Die Liste</param>
        /// <returns>Der Text ohne die Werte der Liste</returns>
        public static string GetNumericStringByValidStrings(string subjectString, string[] validStrings)
        {
            // Removes every listed string and turns commas into dots, returning text, not a parsed
            // number. Example: "12,5 kg" with ["kg", " "] gives "12.5". The input and a non-empty
            // result are written to the debug output.
            System.Diagnostics.Debug.WriteLine(subjectString);
            string restString = string.Empty;

            try
            {
                if (validStrings != null)
                {
                    foreach (String strDoit in validStrings)
                    {
                        subjectString = subjectString.Replace(strDoit, "");
                    }
                }
                restString = subjectString.Replace(",", ".");
            }
            catch
            {
                // A null input, or an empty string in validStrings, makes Replace throw, and the
                // result is then empty.
                restString = string.Empty;

            }
            if (restString != string.Empty)
            {
              
                System.Diagnostics.Debug.WriteLine(restString);
            }
            return restString;
        }

        /// <summary>
        /// Strips the listed strings and parses the whole remainder, so any leftover non-numeric
        /// character fails the parse, unlike GetDoubleByString, which takes only the first number.
        /// A leading minus is kept. typeError is written only on failure, so the caller must set it
        /// to false beforehand.
        /// </summary>
        public static double GetDoubleByValidStrings(string subjectString, string[] validStrings, ref bool typeError)
        {
            double restValue = 0;
            try
            {
                if (validStrings != null)
                {
                    foreach (String strDoit in validStrings)
                    {
                        subjectString = subjectString.Replace(strDoit, "");
                    }
                }
                subjectString = subjectString.Replace(",", ".");
                restValue = Convert.ToDouble(subjectString.ToString(), System.Globalization.CultureInfo.InvariantCulture); ;
            }
            catch
            {
                typeError = true;
                restValue = 0;

            }

            return restValue;

        }

        /// <summary>
        /// Berechnet die aktuelle Location eines Controls auf dem Benutzerbildschirm aus
        /// als ausgehend vom aktuelle Contril aufwärt alle Controls und Parents verlassen wurden.
        ///  "Variante -(Double) wegen X-Dimension bei CDataGridView (vorher:Int)"
        /// </summary>
        /// <param name="ctrlObj">Aktuelles Control</param>
        /// <returns>
        /// Gesamtpunkt mit X- und Y-Koordinaten
        /// </returns>
        public static Point GetRealCtrlLocation(Control ctrlObj)
        {
            // Adds the Location of the control and of each ancestor except the topmost, whose
            // Location is never added because the loop stops at the control without a parent. For
            // the button example of GetControlLocation this also gives (15,25). A null control
            // throws.
            Point pos = new Point(0, 0);
            while (ctrlObj.Parent != null)
            {
                pos.X += ctrlObj.Location.X;
                pos.Y += ctrlObj.Location.Y;
                ctrlObj = ctrlObj.Parent;
            }
            return pos;
        }

        #endregion
    }
}
