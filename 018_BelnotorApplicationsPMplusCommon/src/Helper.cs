/*
 * Static helpers that open the program's help material. ShowAppHelp with a DocItem keeps one
 * shared frmPdfViewer, along with ControlData and page assignments that are created once and
 * cached. It closes any earlier viewer and shows the new one only when it reports ShowForm. The
 * other ShowAppHelp overloads all open one fixed manual through ShowPdfHelp. ShowVideoHtmFile and
 * ShowVideoFile look for tutorial files under the Documentation folder beside the running
 * assembly. Failures in these paths show a message box rather than throwing, and only the DocItem
 * overload returns a flag.
 */
using System;
using System.IO;
using System.Reflection;
using System.Diagnostics;
using System.Windows.Forms;
using System.Collections.Generic;

using Belnotor.Applications.PMplus.Data;

namespace Belnotor.Applications.PMplus.Common
{
    public class Helper
    {
        /// <summary>
        /// Ref. auf PDF-Form
        /// </summary>
        private static frmPdfViewer m_pdfView;

        /// <summary>
        /// Aktuelle Einträge für die entsprechende Seite
        /// des PDF-Dokumente (werden in der "AssemblyTag" gepflegt)
        /// </summary>
        private static Dictionary<int, int> m_pdfPageAssignments = null;

        /// <summary>
        /// Ref. auf die ControlDaten
        /// </summary>
        public static ControlData CtlData = null;

        /// --------------------------------------------------------
        /// <summary>
        /// PDF-Hilfevorlage in unabhängigem
        /// Formular laden und aufrufen
        /// </summary>
        public static bool ShowAppHelp(frmPdfViewer.DocItem docItem, Resource res)
        {
            bool IsError = false;
            try
            {
                // CtlData is public, so a caller can assign it before the first call; it is only
                // created here when still null, and is then reused for every later viewer.
                if (CtlData == null)
                {
                    CtlData = new ControlData();
                }
                if (m_pdfPageAssignments == null)
                {
                    // The page assignments are loaded on the first call only, and the same
                    // dictionary is passed to each new viewer.
                    m_pdfPageAssignments = new IApplication().PdfPageAssignments();
                }
                // The previous viewer is closed before its reference is replaced, so at most one
                // help window from this helper stays open.
                if (m_pdfView != null)
                {
                    m_pdfView.Close();
                }
                m_pdfView = new frmPdfViewer(CtlData, res);
                m_pdfView.SetPdfUrlByDocItem(docItem, m_pdfPageAssignments);
                // ShowForm is false when the PDF was missing or the web control failed. The viewer
                // has then already shown a message or handed the file to the shell, so the form is
                // not shown.
                if (m_pdfView.ShowForm)
                {
                    m_pdfView.Show();
                }
            }
            catch
            {
                IsError = true;
            }
            
            // The bool returned by SetPdfUrlByDocItem is not used here. The result is true only
            // when an exception escapes the block above.
            return IsError;
        }


        /// --------------------------------------------------------
        /// <summary>
        /// PM+ Hilfe/Manual-Dokument im Acrobat-Reader öffnen
        /// </summary>
        public static void ShowAppHelp()
        {
            // This overload and every ShowAppHelp overload below without a DocItem disregard their
            // arguments and open the same manual.
            ShowPdfHelp();
        }

        /// --------------------------------------------------------
        /// <summary>
        /// PM+ Hilfe/Manual-Dokument im Acrobat-Reader öffnen
        /// </summary>
        public static void ShowAppHelp(Form frm)
        {
            ShowPdfHelp();
        }

        /// --------------------------------------------------------
        /// <summary>
        /// PM+ Hilfe/Manual-Dokument im Acrobat-Reader öffnen
        /// </summary>
        public static void ShowAppHelp(int key)
        {
            ShowPdfHelp();
        }

        /// --------------------------------------------------------
        /// <summary>
        /// PM+ Hilfe/Manual-Dokument im Acrobat-Reader öffnen
        /// </summary>
        public static void ShowAppHelp(Form frm, int key)
        {
            ShowPdfHelp();
        }

        /// --------------------------------------------------------
        /// <summary>
        /// PM+ Hilfe/Manual-Dokument im Acrobat-Reader öffnen
        /// </summary>
        public static void ShowAppHelp(string key)
        {
            ShowPdfHelp();
        }

        /// --------------------------------------------------------
        /// <summary>
        /// PM+ Hilfe/Manual-Dokument im Acrobat-Reader öffnen
        /// </summary>
        public static void ShowAppHelp(Form frm, string key)
        {
            ShowPdfHelp();
        }

        /// --------------------------------------------------------
        /// <summary>
        /// Info anzeigen das die Hilfe noch nicht verfügbar ist.
        /// </summary>
        private static void ShowNoHelpInfo()
        {
            MessageBox.Show("Die Hilfe befindet sich noch in der Bearbeitung und " +
                "ist daher in dieser beta-Version nicht verfügbar!", "PM+ Hilfe",
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
        }

        /// --------------------------------------------------------
        /// <summary>
        /// Info für das PM+ Hilfe-Manual-Dokument anzeigen,
        /// das im Acrobat-Reader geöffnet wird.
        /// </summary>
        private static void ShowPdfHelp()
        {
            try
            {
                // The folder is taken from the executing assembly's location rather than the
                // working directory, so the result does not depend on where the program was
                // started.
                string pdfFile = Path.Combine(Path.GetDirectoryName(
                    Assembly.GetExecutingAssembly().Location), "Documentation");
                pdfFile = Path.Combine(pdfFile, "Dokumentation PM+ 3.0.pdf");
                // A missing manual shows a stop message naming the full path, and nothing is
                // started.
                if (!File.Exists(pdfFile))
                {
                    String msg = "Die PDF-Datei: " + pdfFile + " ist nicht vorhanden!";
                    MessageBox.Show(msg, "PM+ - Dokumentation", 
                        MessageBoxButtons.OK, MessageBoxIcon.Stop);
                }
                else
                {
                    StartDocument(pdfFile);
                }
            }
            catch (Exception ex)
            {
                // Any exception, including one from StartDocument, ends up only as its message
                // text in a box.
                System.Windows.Forms.MessageBox.Show(ex.Message);
			}
        }

        /// --------------------------------------------------------
        /// <summary>
        /// Dokument (Datei oder URI) mit dem Programm des Desktops öffnen.
        /// Mono öffnet Dateien nicht selbst, dort übernimmt xdg-open (006 ExtendedLabelMenuItem).
        /// </summary>
        public static void StartDocument(string docFile)
        {
            // Exceptions from the shell start pass through to the caller. ShowPdfHelp,
            // ShowVideoHtmFile and frmPdfViewer.StartPdfFile each catch them.
            Belnotor.Applications.Controls.ExtendedLabelMenuItem.StartDocument(docFile);
        }

        /// --------------------------------------------------------
        /// <summary>
        /// PM+ Media-Manual im Browser öffnen
        /// Reihenfolge beachten!
        /// </summary>
        public static void ShowVideoHtmFile()
        {
            try
            {
                string pdfPath = Path.Combine(Path.GetDirectoryName(
                    Assembly.GetExecutingAssembly().Location), "Documentation");
                string htmFile = Path.Combine(Path.Combine(pdfPath, "Media"),
                    "PMplusTutorialMediaLocal.htm");
                bool lFile = false;
                if (File.Exists(htmFile))
                {
                    lFile = true;
                }
                else
                {
                    htmFile = Path.Combine(pdfPath, "PMplusTutorialMediaLocal.htm");
                    if (File.Exists(htmFile))
                    {
                        lFile = true;
                    }
                }

                if (!lFile)
                {
                    // The online fallback is started directly through Process.Start rather than
                    // through StartDocument.
                    Process.Start("http://www.pmvendor.example/PMplusTutorialMedia.htm");
                }
                else
                {
                    StartDocument(htmFile);
                }
            }
            catch (Exception ex)
            {
                System.Windows.Forms.MessageBox.Show(ex.Message);
            }
        }

        /// --------------------------------------------------------
        /// <summary>
        /// PM+ Video im Video-Manual aufrufen
        /// </summary>
        public static void ShowVideoFile(string vidPath, string vidFile,
                                          string msgNoFile, string msgTitle)
        {
            try
            {
                // The video path is Documentation\vidPath\vidFile under the assembly folder.
                // Path.Combine drops the earlier parts if vidPath or vidFile is rooted.
                string videoFile = Path.Combine(Path.Combine(Path.Combine(Path.GetDirectoryName(
                    Assembly.GetExecutingAssembly().Location), "Documentation"), 
                        vidPath), vidFile);
                bool lFile = false;
                if (File.Exists(videoFile))
                {
                    lFile = true;
                }

                if (!lFile)
                {
                    // The "#1#" placeholder in msgNoFile is replaced with the full path that was
                    // checked. A null msgNoFile throws here, and the exception is shown by the
                    // catch below.
                    msgNoFile = msgNoFile.Replace("#1#", videoFile);
                    MessageBox.Show(msgNoFile, msgTitle,
                        MessageBoxButtons.OK, MessageBoxIcon.Stop);
                }
                else
                {
                    // Unlike the other helpers, the video is started by putting its path into a
                    // Process FileName.
                    Process pdfView = new Process();
                    pdfView.StartInfo.FileName = videoFile;
                    pdfView.Start();
                }
            }
            catch (Exception ex)
            {
                System.Windows.Forms.MessageBox.Show(ex.Message);
            }
        }
    }
}
