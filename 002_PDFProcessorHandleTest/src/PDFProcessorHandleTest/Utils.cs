/*
 * Helpers for child forms: they find the topmost parent control, which must be the MainForm, to
 * get its shared PDF handle or log, and they turn HTML-style color text into OLE color values,
 * reporting failure rather than throwing.
 */
using System;
using BCL.easyPDF8.Interop.EasyPDFProcessor;
using System.Windows.Forms;

namespace PDFProcessorHandleTest
{
    class Utils
    {
        public static PDFProcessorHandle GetHandle(Form form)
        {
            Control control = form;

            // Climbing Parent links until none remains reaches the top-level control, however
            // deeply the form is nested.
            while (control.Parent != null)
                control = control.Parent;

            // The cast throws if the root control is not a MainForm.
            MainForm mainForm = (MainForm)control;
            return mainForm.PdfHandle;
        }

        public static void Log(Form form, String message)
        {
            Control control = form;

            while (control.Parent != null)
                control = control.Parent;

            MainForm mainForm = (MainForm)control;
            mainForm.Log(message);
        }

        public static bool ParseColor(string text, out uint colorref)
        {
            try
            {
                System.Drawing.Color color = System.Drawing.ColorTranslator.FromHtml(text);
                // ToOle packs the color as 0x00BBGGRR, so "#FF0000" becomes 0x000000FF, which is
                // 255.
                colorref = (uint)System.Drawing.ColorTranslator.ToOle(color);
                return true;
            }
            catch
            {
                colorref = 0;
                return false;
            }
        }

        public static bool ParseTransparentColor(string text, out uint colorref)
        {
            try
            {
                // An empty string counts as success and yields UInt32.MaxValue instead of failing
                // in FromHtml.
                if (text == String.Empty)
                {
                    colorref = UInt32.MaxValue;
                }
                else
                {
                    System.Drawing.Color color = System.Drawing.ColorTranslator.FromHtml(text);
                    colorref = (uint)System.Drawing.ColorTranslator.ToOle(color);
                }

                return true;
            }
            catch
            {
                colorref = 0;
                return false;
            }
        }
    }
}
