using System.Data;

namespace Belnotor.Applications.Controls
{
    /// <summary>
    /// Rows are identified by the "nr" column; the add, read, set and delete methods all use only
    /// the first row with a given number.
    /// </summary>
    public class PicBoxData
    {
        public DataTable DtPicBox;
        public DataView DvPicBox;

        /// <summary>
        /// Texte zum Überschreiben des Standardtextes für ListBox
        /// </summary>
        public string DefaultListBoxValue = "Eintrag";
        /// <summary>
        /// Texte zum Überschreiben des Standardtexts für TextBox
        /// </summary>
        public string DefaultTextBoxValue = "Keine Beschreibung";

        /// <summary>
        /// Erstellung der PicBoxData
        /// </summary>
        /// <param name="pbNr">Die Nummer des Eintrages</param>
        /// <param name="pbTag">Der Tag im Ressourcedaten für Überschrift und Text</param>
        /// <param name="pbPage">Die Ressourcedatei</param>
        /// <param name="pbImage">der Name des Bilder</param>
        public PicBoxData(int pbNr, string pbTag, string pbPage, string pbImage)
        {
            DtPicBox = new DataTable("ExtendedPicBox");
            DtPicBox.Columns.Add("nr", typeof(int));
            DtPicBox.Columns.Add("tag", typeof(string));
            DtPicBox.Columns.Add("page", typeof(string));
            DtPicBox.Columns.Add("title", typeof(string));
            DtPicBox.Columns.Add("image", typeof(string));
            // The column name "discription" is used as written by every accessor, so renaming it
            // means changing all of them.
            DtPicBox.Columns.Add("discription", typeof(string));
            DtPicBox.Columns.Add("control", typeof(string));

            DvPicBox = new DataView(DtPicBox);

            // The constructor always creates the first row, with no control name.
            AddPictureItem(pbNr, pbTag, pbPage, pbImage, string.Empty);
        }

        /// <summary>
        /// Liest den Beschreibungstext und den Namen des Bildes anhand einer Nummer
        /// </summary>
        /// <param name="pbNr">Die Nummer des gewünschten Eintrages in der Datentabellte</param>
        /// <param name="pbDiscription">An diese Stelle wird der Beschreibungstex geliefert</param>
        /// <param name="pbImage">An diese Stelle wird der Name des Bildes geliefert</param>
        /// <returns>true wenn Erfolgreich</returns>
        public bool GetListItemByNr(int pbNr, ref string pbDiscription, ref string pbImage)
        {
            bool restValue = false;
            try
            {
                pbDiscription = "";
                pbImage = "";
                // Builds a filter expression from the integer, so the input cannot change the
                // expression.
                DataRow[] restRow = DtPicBox.Select("nr=" + pbNr.ToString());
                // When no row exists, both outputs stay empty and the method still returns false,
                // which is the success value here.
                if (restRow.Length != 0)
                {

                    DataRow dr = restRow[0];

                    pbDiscription = dr["discription"].ToString();
                    pbImage = dr["image"].ToString();
                }
            }
            catch
            {
                restValue = true;

            }
            return restValue;
        }

        /// <summary>
        /// Setzt den Bezug zu einem Tag innerhalb der Ressource, dem Namen des Images,
        /// und des Steuerelements, in welchen Image eingeladen werden soll
        /// </summary>
        /// <param name="pbNr">Nummer des Eintrages</param>
        /// <param name="pbTag">Der Tag in den Ressourcedaten</param>
        /// <param name="pbImage">Der Name des Bildes</param>
        /// <param name="pbControl">Der Name des Control, in den das Bild geladen werden soll</param>
        /// <returns>true wenn Erfolgreich</returns>
        public bool AddPictureItem(int pbNr, string pbTag, string pbPage, string pbImage, string pbControl)
        {
            bool restValue = false;
            try
            {
                DataRow[] restRow = DtPicBox.Select("nr=" + pbNr.ToString());
                if (restRow.Length != 0)
                {
                    DataRow dr = restRow[0];
                    dr["tag"] = pbTag;

                    // Empty arguments leave the existing values unchanged, but the tag is always
                    // overwritten, even with an empty string.
                    if (pbPage != string.Empty)
                    {
                        dr["page"] = pbPage;
                    }
                    if (pbImage != string.Empty)
                    {
                        dr["image"] = pbImage;
                    }
                    if (pbControl != string.Empty)
                    {
                        dr["control"] = pbControl;
                    }
                    dr.AcceptChanges();

                    DtPicBox.AcceptChanges();
                }
                else
                {
                    DataRow dr = DtPicBox.NewRow();
                    dr["nr"] = pbNr;
                    dr["tag"] = pbTag;
                    dr["page"] = pbPage;
                    // The image name defaults to "IMG" plus the number, for example "IMG3", unless
                    // a name is given.
                    dr["image"] = "IMG" + pbNr.ToString();


                    if (pbImage != string.Empty)
                    {
                        dr["image"] = pbImage;
                    }



                    // The title and description start as generated placeholders; SetResValues
                    // replaces them with resource texts.
                    dr["title"] = "Abbildung: " + pbNr.ToString();
                    dr["discription"] = "Beschreibung zur Abbildung: " + pbNr.ToString();

                    dr["control"] = pbControl;
                    // A new row is not accepted here, so it stays Added until a later
                    // AcceptChanges.
                    DtPicBox.Rows.Add(dr);
                }


            }
            catch
            {
                restValue = true;
            }
            return restValue;
        }

        /// <summary>
        /// Entfernt einen Eintrag aus dem PictureBox Daten
        /// </summary>
        /// <param name="pbNr">Die Nummer des Eintrages</param>
        /// <returns>true wenn Erfolgreich</returns>
        public bool DeletePictureItem(int pbNr)
        {
            bool restValue = false;
            try
            {
                DataRow[] restRow = DtPicBox.Select("nr=" + pbNr.ToString());
                if (restRow.Length != 0)
                {
                    restRow[0].Delete();
                    DtPicBox.AcceptChanges();
                }
            }
            catch
            {
                restValue = true;
            }
            return restValue;


        }

        /// <summary>
        /// Ersetzt die bereits in der Tabelle vorhandene Einträge der Texte durch (falls vorhanden) Ressourcedaten
        /// </summary>
        /// <returns>true wenn Erfolgreich</returns>
        public bool SetResValues()
        {
            bool restValue = false;
            try
            {
                string titleText = string.Empty;
                string discriptionText = string.Empty;

                foreach (DataRow pbDoit in DtPicBox.Rows)
                {
                    if (pbDoit["tag"].ToString() != string.Empty)
                    {
                        // Preset values act as defaults, because GetRestValueByTag only overwrites
                        // the parts the resource fills, for example "Eintrag3" when the title part
                        // is empty.
                        titleText = DefaultListBoxValue + pbDoit["nr"].ToString();

                        discriptionText = DefaultTextBoxValue;
                        // This needs Common.ResManager to be set already; otherwise the exception
                        // makes the method return true.
                        Common.GetRestValueByTag(pbDoit["tag"].ToString(), ref titleText, ref discriptionText);
                        if (titleText != string.Empty)
                        {
                            pbDoit["title"] = titleText;

                        }
                        if (discriptionText != string.Empty)
                        {
                            pbDoit["discription"] = discriptionText;

                        }
                    }
                }

                DtPicBox.AcceptChanges();
            }
            catch
            {
                restValue = true;
            }
            return restValue;
        }

        /// <summary>
        /// Überschreibt den Imagenamen anhand der Eintragsnummer
        /// </summary>
        /// <param name="pbNr">Eintragsnummer</param>
        /// <param name="pbImage">Imagename</param>
        public bool SetImageByItemNr(int pbNr, string pbImage)
        {
            bool restValue = false;

            try
            {
                DataRow[] restRow = DtPicBox.Select("nr=" + pbNr.ToString());

                if (restRow.Length != 0)
                {
                    restRow[0]["image"] = pbImage;
                    DtPicBox.AcceptChanges();
                }
                else
                {
                    // A missing number counts as a failure here, unlike GetListItemByNr and
                    // DeletePictureItem.
                    restValue = true;
                }
            }
            catch
            {
                restValue = true;
            }
            return restValue;
        }

    }
}
