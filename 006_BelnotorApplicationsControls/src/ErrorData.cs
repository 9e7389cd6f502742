/*
 * Holds one localized message per ErrorType and formats it with caller values. SetResValues,
 * called by the second constructor, reads resources named "err" plus (start tag + enum value) into
 * a dictionary. It also assigns the shared Common.ResManager. TestRes fills the same dictionary
 * with readable marker texts instead. ErrorString looks up the type, falls back to Default, and
 * replaces #1, #2 and so on with the supplied values, returning "Error!" when nothing usable is
 * found.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Resources;
using Belnotor.Applications.Controls;

namespace Belnotor.Applications.Controls
{
    public class ErrorData
    {
        private int m_startTagvalue = 0;

        /// <summary>
        /// Members are read by numeric value from 0 to MaxTime, so their order fixes which resource
        /// each gets. Inserting a member shifts every later key, and MaxTime must stay last for the
        /// loops to cover all members.
        /// </summary>
        public enum ErrorType
        {
            None,
            Default,
            Common,
            Null,
            Zero,
            Long,
            Numeric,
            Integer,
            Double,
            Character,
            Format,
            File,
            Folder,
            MinMaxLength,
            MinLength,
            MaxLength,
            MinMax,
            Min,
            Max,
            Positive,
            Negative,
            Boolean,
            DateTime,
            MinMaxTime,
            MinTime,
            MaxTime,

        }

        /// <summary>
        /// Filled by SetResValues or TestRes. Both use Add, so a second fill throws on the first
        /// key, the catch returns true, and the existing texts stay.
        /// </summary>
        private Dictionary<ErrorType, String> m_errStrings = new Dictionary<ErrorType, String>();

        /// <summary>
        /// Erstellung des ErrorData-Objektes
        /// </summary>
        /// <param name="startTagvalue">Basiszeichnung der Tags, die verfügbar sind</param>
        public ErrorData(int startTagvalue)
        {
            // This constructor leaves the dictionary empty, so ErrorString returns "Error!" until
            // SetResValues or TestRes runs.
            m_startTagvalue = startTagvalue;
        }

        public ErrorData(int startTagvalue, ResourceManager resManager)
        {
            m_startTagvalue = startTagvalue;
            SetResValues(resManager);
        }
        #region FehlerStrings

        /// <summary>
        /// Liefert einen Fehlerstring anhand von ErrorType und den Fehlerdaten
        /// 
        /// Wird nur der zweite Parameter übergeben, dann wird genau dieser in den Fehlerstring eingesetzt.
        /// Wird der zweite Parameter als Array (oder als Liste) übergeben, dann wird #i in den Fehlerstring (i=Index des Arrays)
        /// durch das dazugehörige Element des Arrays ersetzt.
        /// </summary>
        public String ErrorString(ErrorType errorType, String errorInfo)
        {
            String restString = "Error!";
            try
            {
                String[] listEntry = { errorInfo };
                restString = ErrorString(errorType, listEntry);
            }
            catch
            {
                restString = "Error!";
            }
            return restString;
        }

        public String ErrorString(ErrorType errorType, String[] errorInfos)
        {
            String restString = "Error!";
            try
            {
                restString = ErrorString(errorType);
                if (restString != string.Empty)
                {
                    // Placeholders are #1, #2 and so on, without a closing #, unlike
                    // Common.GetReplaceStringByList. Example: "Value #1 exceeds #2" with ["7",
                    // "5"] gives "Value 7 exceeds 5". A null text from a missing resource makes
                    // Replace throw, and the catch returns "Error!".
                    int i = 0;
                    foreach (string oneStr in errorInfos)
                    {
                        i++;
                        restString = restString.Replace("#" + i.ToString(), oneStr);
                    }
                }
                else
                {
                    restString = "Error!";
                }
            }
            catch
            {
                restString = "Error!";
            }
            return restString;

        }

        public String ErrorString(ErrorType errorType)
        {
            String restString = "Error!";
            try
            {
                // A stored null, from a missing resource, is returned as is; Default is used only
                // when the type has no entry at all.
                if (m_errStrings.ContainsKey(errorType))
                {
                    restString = m_errStrings[errorType];
                }
                else if (m_errStrings.ContainsKey(ErrorType.Default))
                {
                    restString = m_errStrings[ErrorType.Default];
                }
            }
            catch
            {
                restString = "Error!";
            }
            return restString;
        }
        #endregion

        #region Fehlerstrings belegen
        public bool SetResValues(ResourceManager resManager)
        {
            bool result = false;
            try
            {
                Common.ResManager = resManager;
                string tempID;
                string tempRes = string.Empty;
                ErrorType enumType;

                // Enum GetHashCode yields the underlying value, so i runs over all 26 members, 0
                // to 25. Example: with start tag 500, None reads "err500" and MaxTime reads
                // "err525". A missing resource stores null.
                for (int i = 0; i <= ErrorType.MaxTime.GetHashCode(); i++)
                {
                    tempID = (m_startTagvalue + i).ToString();
                    tempRes = resManager.GetString("err" + tempID);
                    enumType = (ErrorType)i;
                    m_errStrings.Add(enumType, tempRes);
                }

            }
            catch
            {
                result = true;
            }
            return result;

        }
        #endregion

        #region Testfunktion
         public bool TestRes()
        {
            bool result = false;
            try
            {

                for (int i = 0; i <= ErrorType.MaxTime.GetHashCode(); i++)
                {
                    ErrorType errType = (ErrorType)i;

                    // Each text shows the resource number and member name, such as "500: None" for
                    // start tag 500, so it shows which key a message would come from.
                    String temp =( m_startTagvalue + i).ToString() + ": " + errType.ToString();

                    m_errStrings.Add(errType, temp);
                }

            }
            catch
            {
                result = true;
            }
            return result;

        }
        #endregion

    }
}
