using System.Runtime.InteropServices;
using System.Windows.Forms;
using BCL.easyPDF7.Interop.EasyPDFPrinter;

namespace EasyPDFPrinterTest
{
	public partial class EasyPDFTest
	{
		private void Convert(string sFileName, string sPdfName)
		{
			PrintOut(sFileName, sPdfName, false);
		}

		private void ConvertHtmlToPdf(string sFileName, string sPdfName)
		{
			PrintOut(sFileName, sPdfName, true);
		}

		/// <summary>
		/// Prints the file to a PDF through the printer. The monitor is made with the first job and reports every
		/// job to the oPrintJobMonitor_On* handlers; a printer failure shows its message.
		/// </summary>
		private void PrintOut(string sFileName, string sPdfName, bool bHtml)
		{
			if (oPrintJobMonitor == null)
			{
				oPrintJobMonitor = new PrintJobMonitor();
				oPrintJobMonitor.OnPrinterInit += oPrintJobMonitor_OnPrinterInit;
				oPrintJobMonitor.OnPrinterUpdate += oPrintJobMonitor_OnPrinterUpdate;
				oPrintJobMonitor.OnPrinterStart += oPrintJobMonitor_OnPrinterStart;
				oPrintJobMonitor.OnPageStart += oPrintJobMonitor_OnPageStart;
				oPrintJobMonitor.OnPrinterEnd += oPrintJobMonitor_OnPrinterEnd;
			}

			PDFPrinter oPrinter = new PDFPrinter();
			try
			{
				(bHtml ? oPrinter.HtmlPrintJob : oPrinter.PrintJob).PrintOut(sFileName, sPdfName);
			}
			catch (COMException ex)
			{
				MessageBox.Show(ex.Message);
			}
		}
	}
}
