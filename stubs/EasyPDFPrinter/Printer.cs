// Stand-in for the SDK's printer interop assembly, which can't be had here: there is no virtual printer, so a print
// job lays the input's text out on PDF pages itself (PDFsharp, Debian's Liberation Sans) and raises the events that
// a PrintJobMonitor would receive from the printer.
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Runtime.InteropServices;
using System.Text.RegularExpressions;
using System.Threading;
using PdfSharp;
using PdfSharp.Drawing;
using PdfSharp.Fonts;
using PdfSharp.Pdf;

namespace BCL.easyPDF7.Interop.EasyPDFPrinter
{
	public class PrintJobInfo
	{
	}

	/// <summary>
	/// Every monitor that exists hears every job, as a monitor of a real printer would.
	/// </summary>
	public class PrintJobMonitor
	{
		internal static readonly List<PrintJobMonitor> Monitors = new List<PrintJobMonitor>();

		public event Func<int, PrintJobInfo, int> OnPrinterInit;
		public event Func<int, PrintJobInfo, int> OnPrinterUpdate;
		public event Func<int, int> OnPrinterStart;
		public event Func<int, int, int> OnPageStart;
		public event Func<int, int, int> OnPrinterEnd;

		public PrintJobMonitor()
		{
			lock (Monitors)
				Monitors.Add(this);
		}

		internal static void Raise(Action<PrintJobMonitor> raise)
		{
			PrintJobMonitor[] monitors;
			lock (Monitors)
				monitors = Monitors.ToArray();
			foreach (PrintJobMonitor monitor in monitors)
				raise(monitor);
		}

		internal void Init(int id, PrintJobInfo info) { OnPrinterInit?.Invoke(id, info); OnPrinterUpdate?.Invoke(id, info); }
		internal void Start(int id) { OnPrinterStart?.Invoke(id); }
		internal void Page(int id, int page) { OnPageStart?.Invoke(id, page); }
		internal void End(int id, int errorCode) { OnPrinterEnd?.Invoke(id, errorCode); }
	}

	public class PDFPrinter
	{
		public PrintJob PrintJob { get; } = new PrintJob();
		public PrintJob HtmlPrintJob { get; } = new HtmlPrintJob();
	}

	public class PrintJob
	{
		public const int ErrorReadInput = 1;
		public const int ErrorWriteOutput = 2;

		private const double Margin = 72, FontSize = 11;
		private static int lastJobId;

		static PrintJob()
		{
			GlobalFontSettings.FontResolver = new LiberationSansResolver();
		}

		/// <summary>
		/// Prints the input file to a PDF at outputFileName; a file that can't be read or written ends the job with
		/// a non-zero code and throws a COMException that says why.
		/// </summary>
		public void PrintOut(string inputFileName, string outputFileName)
		{
			int id = Interlocked.Increment(ref lastJobId);
			PrintJobInfo info = new PrintJobInfo();
			PrintJobMonitor.Raise(m => m.Init(id, info));

			string text;
			try
			{
				text = ReadText(inputFileName);
			}
			catch (Exception ex) when (ex is IOException || ex is UnauthorizedAccessException || ex is ArgumentException)
			{
				PrintJobMonitor.Raise(m => m.End(id, ErrorReadInput));
				throw new COMException("Cannot read " + inputFileName + ": " + ex.Message, ErrorReadInput);
			}

			PrintJobMonitor.Raise(m => m.Start(id));
			PdfDocument document = new PdfDocument();
			XFont font = new XFont("Liberation Sans", FontSize);
			XGraphics gfx = null;
			double y = 0;
			foreach (string line in Wrap(text, font))
			{
				if (gfx == null || y + font.Height > gfx.PageSize.Height - Margin)
				{
					gfx?.Dispose();
					PdfPage page = document.AddPage();
					int pageNumber = document.PageCount - 1;
					PrintJobMonitor.Raise(m => m.Page(id, pageNumber));
					gfx = XGraphics.FromPdfPage(page);
					y = Margin;
				}
				gfx.DrawString(line, font, XBrushes.Black, Margin, y, XStringFormats.TopLeft);
				y += font.Height;
			}
			gfx?.Dispose();

			try
			{
				document.Save(outputFileName);
			}
			catch (Exception ex) when (ex is IOException || ex is UnauthorizedAccessException || ex is ArgumentException)
			{
				PrintJobMonitor.Raise(m => m.End(id, ErrorWriteOutput));
				throw new COMException("Cannot write " + outputFileName + ": " + ex.Message, ErrorWriteOutput);
			}
			PrintJobMonitor.Raise(m => m.End(id, 0));
		}

		protected virtual string ReadText(string fileName)
		{
			return File.ReadAllText(fileName);
		}

		/// <summary>
		/// Breaks the text into lines that fit between the margins, at spaces where it can; an empty text gives one
		/// empty line, so that even an empty file prints a page.
		/// </summary>
		private static IEnumerable<string> Wrap(string text, XFont font)
		{
			XGraphics measure = XGraphics.CreateMeasureContext(new XSize(1000, 1000), XGraphicsUnit.Point, XPageDirection.Downwards);
			double width = PageSizeConverter.ToSize(PageSize.A4).Width - 2 * Margin;
			foreach (string paragraph in text.Replace("\r\n", "\n").Replace('\t', ' ').Split('\n'))
			{
				string rest = paragraph;
				do
				{
					int length = rest.Length;
					while (length > 1 && measure.MeasureString(rest.Substring(0, length), font).Width > width)
					{
						int space = rest.LastIndexOf(' ', length - 1, length - 1);
						length = space > 0 ? space : length - 1;
					}
					yield return rest.Substring(0, length);
					rest = rest.Substring(length).TrimStart(' ');
				}
				while (rest.Length > 0);
			}
		}
	}

	/// <summary>
	/// Prints the text of an HTML page: scripts, styles and tags dropped, block tags as line breaks, entities decoded.
	/// </summary>
	public class HtmlPrintJob : PrintJob
	{
		protected override string ReadText(string fileName)
		{
			string html = Regex.Replace(File.ReadAllText(fileName), @"<(script|style)\b.*?</\1\s*>", "", RegexOptions.Singleline | RegexOptions.IgnoreCase);
			html = Regex.Replace(html, @"\s+", " ");
			html = Regex.Replace(html, @"<(br|/?(p|div|h[1-6]|li|tr|title|ul|ol|table))\b[^>]*>", "\n", RegexOptions.IgnoreCase);
			html = Regex.Replace(html, "<[^>]*>", "");
			return Regex.Replace(WebUtility.HtmlDecode(html), @" *\n[\s]*", "\n").Trim();
		}
	}

	internal class LiberationSansResolver : IFontResolver
	{
		public FontResolverInfo ResolveTypeface(string familyName, bool isBold, bool isItalic)
		{
			return new FontResolverInfo("LiberationSans-Regular");
		}

		public byte[] GetFont(string faceName)
		{
			return File.ReadAllBytes("/usr/share/fonts/truetype/liberation/" + faceName + ".ttf");
		}
	}
}
