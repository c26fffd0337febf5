/*
 * A small Windows Forms window with two buttons, each of which asks the user for a source file and
 * a target PDF path and then passes both paths to a conversion call on the UI thread. While a
 * conversion runs, both buttons stay disabled, and they are re-enabled on every return path of the
 * click handlers. A status label shows progress: the print job event handlers write the job ID and
 * the current stage into it. Each handler calls Update so the label repaints right away instead of
 * waiting for the message loop.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using BCL.easyPDF7.Interop.EasyPDFPrinter;

namespace EasyPDFPrinterTest
{
	/// <summary>
	/// Test form that converts files to PDF through easyPDF Printer.
	/// </summary>
	public partial class EasyPDFTest : System.Windows.Forms.Form
	{
		private System.Windows.Forms.Button Printer;
		private System.Windows.Forms.Label label_Status;
		private System.ComponentModel.Container components;
		private System.Windows.Forms.Button HtmlToPdfButton;
		private PrintJobMonitor oPrintJobMonitor;
	
		public EasyPDFTest()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}

		protected override void Dispose( bool disposing )
		{
			// Managed components are released only when disposing is true, which means Dispose was
			// called explicitly; on the finalizer path they are skipped.
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Builds the three controls and hooks each button's Click to its handler. Layout is
		/// suspended while they are configured and resumed once at the end.
		/// </summary>
		private void InitializeComponent()
		{
			Printer = new Button();
			label_Status = new Label();
			HtmlToPdfButton = new Button();

			SuspendLayout();

			Printer.Location = new Point(32, 24);
			Printer.Name = "Printer";
			Printer.Size = new Size(104, 32);
			Printer.TabIndex = 0;
			Printer.Text = "Print to  PDF";
			Printer.Click += new EventHandler(Printer_Click);

			label_Status.Location = new Point(24, 80);
			label_Status.Name = "label_Status";
			label_Status.Size = new Size(256, 23);
			label_Status.TabIndex = 1;
			label_Status.Text = "Status: n/a";

			HtmlToPdfButton.Location = new Point(152, 24);
			HtmlToPdfButton.Name = "HtmlToPdfButton";
			HtmlToPdfButton.Size = new Size(112, 32);
			HtmlToPdfButton.TabIndex = 2;
			HtmlToPdfButton.Text = "HTML to PDF";
			HtmlToPdfButton.Click += new EventHandler(HtmlToPdfButton_Click);

			AutoScaleBaseSize = new Size(5, 13);
			ClientSize = new Size(304, 110);
			Controls.Add(HtmlToPdfButton);
			Controls.Add(label_Status);
			Controls.Add(Printer);
			Name = "EasyPDFTest";
			Text = "EasyPDF Printer Test";
			
			ResumeLayout(false);
		}
		#endregion

		#region Main Entry Point
		/// <summary>
		/// The file dialogs and COM interop need a single-threaded apartment on the main thread.
		/// </summary>
		[STAThread]
		static void Main()
		{
			Application.Run(new EasyPDFTest());
		}
		#endregion

		private void Printer_Click(object sender, EventArgs e)
		{
            // Both buttons are disabled, not just this one, so the two conversion paths can't
            // overlap.
            Printer.Enabled = false;
            HtmlToPdfButton.Enabled = false;
            label_Status.Text = "Status: n/a";

            OpenFileDialog oOpenFileDialog = new OpenFileDialog();
            oOpenFileDialog.Filter = "all files (*.*)|*.*";
            oOpenFileDialog.Title = "Select a File";
            // Cancelling either dialog re-enables both buttons before returning; otherwise the
            // form would be left unusable.
            if (oOpenFileDialog.ShowDialog() != DialogResult.OK)
            {
                Printer.Enabled = true;
                HtmlToPdfButton.Enabled = true;
                return;
            }
            // build default pdfname
            string sFileName = oOpenFileDialog.FileName;
            string sPdfName = sFileName;
            // Only the last dot is stripped, so C:\docs\report.v2.doc suggests
            // C:\docs\report.v2.pdf. If no dot is found (-1) or the dot is at index 0, the whole
            // name is kept and .pdf is appended.
            int iPos = sFileName.LastIndexOf('.');
            if (iPos > 0)
            {
                sPdfName = sPdfName.Substring(0, iPos);
            }
            sPdfName += ".pdf";

            // select pdf file to generate
            SaveFileDialog pSaveFileDialog = new SaveFileDialog();
            // This path is only a suggestion, and the user's final choice is read back from the
            // dialog.
            pSaveFileDialog.FileName = sPdfName;
            pSaveFileDialog.Filter = "PDF Files (*.pdf)|*.pdf";
            pSaveFileDialog.Title = "Save PDF File";
            if (pSaveFileDialog.ShowDialog() != DialogResult.OK)
            {
                Printer.Enabled = true;
                HtmlToPdfButton.Enabled = true;
                return;
            }
            sPdfName = pSaveFileDialog.FileName;

            // The buttons come back only after Convert returns, because the conversion runs inside
            // this handler.
            Convert(sFileName, sPdfName);
            Printer.Enabled = true;
            HtmlToPdfButton.Enabled = true;
        }

        /// <summary>
        /// Handler for OnPrinterInit event.
        /// </summary>
        /// <param name="uID">Unique ID assigned by printer to the job</param>
        /// <param name="JobInfo">Various job parameters</param>
        private int oPrintJobMonitor_OnPrinterInit(int uID, PrintJobInfo JobInfo)
        {
            // Each event handler returns 0 in every case and forces a repaint so the label text
            // appears immediately.
            label_Status.Text = uID.ToString() + " : Pinter initialized";
            this.Update();
            return 0;
        }

        /// <summary>
        /// Handler for OnPrinterUpdate event. 
        /// </summary>
        /// <param name="uID">Unique ID assigned by printer to the job</param>
        /// <param name="JobInfo">Various job parameters</param>
        private int oPrintJobMonitor_OnPrinterUpdate(int uID, PrintJobInfo JobInfo)
        {
            label_Status.Text = uID.ToString() + " : Updated";
            this.Update();
            return 0;
        }

        /// <summary>
        /// Handler for OnPrinterStart event.
        /// </summary>
        /// <param name="uID">Unique ID assigned by printer to the job</param>
        private int oPrintJobMonitor_OnPrinterStart(int uID)
        {
            label_Status.Text = uID.ToString() + " : Printing started";
            this.Update();
            return 0;
        }


        /// <summary>
        /// Handler for OnPageStart event.
        /// </summary>
        /// <param name="uID">Unique ID assigned by printer to the job</param>
        /// <param name="PageNumber">Current page number</param>
        private int oPrintJobMonitor_OnPageStart(int uID, int PageNumber)
        {
            // PageNumber is shown plus one, so a PageNumber of 0 displays as "Processing page 1".
            label_Status.Text = uID.ToString() + " : Processing page " + (PageNumber + 1).ToString();
            this.Update();
            return 0;
        }

        /// <summary>
        /// Handler for OnPrinterEnd event.
        /// </summary>
        /// <param name="uID">Unique ID assigned by printer to the job</param>
        /// <param name="ErrCode">printing result code</param>
        private int oPrintJobMonitor_OnPrinterEnd(int uID, int ErrCode)
        {
            // The result code is shown as a raw number in parentheses, for example "Printing
            // finished (0)".
            label_Status.Text = uID.ToString() + " : Printing finished (" + ErrCode.ToString() + ")";
            this.Update();
            return 0;
        }

        /// <summary>
        /// Follows the same sequence as Printer_Click, but restricts the source to HTML files and
        /// calls ConvertHtmlToPdf instead of Convert.
        /// </summary>
        private void HtmlToPdfButton_Click(object sender, EventArgs e)
        {

            Printer.Enabled = false;
            HtmlToPdfButton.Enabled = false;
            label_Status.Text = "Status: n/a";

            OpenFileDialog oOpenFileDialog = new OpenFileDialog();

            // A single filter entry accepts both the .html and .htm extensions.
            oOpenFileDialog.Filter = "HTML files (*.html)|*.html;*.htm";
            oOpenFileDialog.Title = "Select a File";
            if (oOpenFileDialog.ShowDialog() != DialogResult.OK)
            {
                Printer.Enabled = true;
                HtmlToPdfButton.Enabled = true;
                return;
            }
            // build default pdfname
            string sFileName = oOpenFileDialog.FileName;
            string sPdfName = sFileName;
            // Uses the same default-name rule as Printer_Click, so page.htm suggests page.pdf.
            int iPos = sFileName.LastIndexOf('.');
            if (iPos > 0)
            {
                sPdfName = sPdfName.Substring(0, iPos);
            }
            sPdfName += ".pdf";

            // select pdf file to generate
            SaveFileDialog pSaveFileDialog = new SaveFileDialog();
            pSaveFileDialog.FileName = sPdfName;
            pSaveFileDialog.Filter = "PDF Files (*.pdf)|*.pdf";
            pSaveFileDialog.Title = "Save PDF File";
            if (pSaveFileDialog.ShowDialog() != DialogResult.OK)
            {
                Printer.Enabled = true;
                HtmlToPdfButton.Enabled = true;
                return;
            }
            sPdfName = pSaveFileDialog.FileName;

            // Both buttons are re-enabled after ConvertHtmlToPdf returns, as in Printer_Click.
            ConvertHtmlToPdf(sFileName, sPdfName);
            Printer.Enabled = true;
            HtmlToPdfButton.Enabled = true;
        }
	}

}
