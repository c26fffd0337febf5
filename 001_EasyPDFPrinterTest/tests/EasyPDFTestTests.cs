/*
 * Tests the form's private conversion methods end to end by calling them through reflection and
 * reading each resulting PDF back as text with pdftotext. Input files go into a fresh temporary
 * folder. Each run records every text the status label takes and, through a polling timer, the
 * text of each message box the form opens before closing it. The tests then check the PDF text,
 * the page count, the status sequence and the messages.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using NUnit.Framework;

namespace EasyPDFPrinterTest.Tests
{
	/// <summary>
	/// Drives the real form's conversion methods; a message box the form shows is answered and recorded.
	/// </summary>
	[TestFixture]
	public class EasyPDFTestTests
	{
		private EasyPDFTest form;
		private List<string> statuses;
		private List<string> messages;
		private string folder;

		[SetUp]
		public void SetUp()
		{
			form = new EasyPDFTest();
			statuses = new List<string>();
			messages = new List<string>();
			// Subscribed before any run, so the list holds every status text in the order it was
			// set, including the last one that each test checks.
			Field<Label>("label_Status").TextChanged += (s, e) => statuses.Add(((Label)s).Text);
			// Each test gets its own random subfolder, so outputs stay apart; TearDown deletes it
			// recursively.
			folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
			Directory.CreateDirectory(folder);
		}

		[TearDown]
		public void TearDown()
		{
			form.Dispose();
			Directory.Delete(folder, true);
		}

		private T Field<T>(string name)
		{
			// Reads a private instance field by name; a wrong name makes GetField return null, and
			// the call then throws.
			return (T)typeof(EasyPDFTest).GetField(name, BindingFlags.Instance | BindingFlags.NonPublic).GetValue(form);
		}

		private void Run(string method, string input, string output)
		{
			// A Windows Forms timer ticks through the message loop, so it still fires while a
			// modal message box runs its own loop inside the invoked method.
			Timer answer = new Timer { Interval = 50 };
			answer.Tick += (s, e) =>
			{
				// ToList copies the matches first, since closing a form changes
				// Application.OpenForms during the loop.
				foreach (Form open in Application.OpenForms.Cast<Form>().Where(f => f.GetType().Name == "MessageBoxForm").ToList())
				{
					messages.Add((string)open.GetType().GetField("msgbox_text", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(open));
					open.Close();
				}
			};
			answer.Start();
			typeof(EasyPDFTest).GetMethod(method, BindingFlags.Instance | BindingFlags.NonPublic).Invoke(form, new object[] { input, output });
			answer.Dispose();
		}

		private static string PdfText(string pdf)
		{
			// The "-" argument makes pdftotext write to standard output, which is read to the end
			// before waiting so the process cannot block on a full pipe.
			Process process = Process.Start(new ProcessStartInfo("pdftotext", "\"" + pdf + "\" -") { UseShellExecute = false, RedirectStandardOutput = true });
			string output = process.StandardOutput.ReadToEnd();
			process.WaitForExit();
			return output;
		}

		[Test]
		public void ConvertPrintsATextFileOnAsManyPagesAsItNeeds()
		{
			string input = Path.Combine(folder, "long.txt"), pdf = Path.Combine(folder, "long.pdf");
			File.WriteAllLines(input, Enumerable.Range(1, 120).Select(i => "Line number " + i));

			Run("Convert", input, pdf);

			string text = PdfText(pdf);
			Assert.That(text, Does.Contain("Line number 1\n").And.Contain("Line number 120"));
			// pdftotext ends each page with a form feed, so two pages give "a\fb\f", which splits
			// into three parts, giving a count of 2.
			Assert.That(text.Split('\f').Length - 1, Is.GreaterThanOrEqualTo(2));
			Assert.That(statuses, Has.Some.EndsWith(" : Pinter initialized").And.Some.EndsWith(" : Processing page 2"));
			Assert.That(statuses.Last(), Does.EndWith(" : Printing finished (0)"));
			Assert.That(messages, Is.Empty);
		}

		[Test]
		public void ConvertHtmlToPdfPrintsThePageTextWithoutItsTags()
		{
			string input = Path.Combine(folder, "page.html"), pdf = Path.Combine(folder, "page.pdf");
			File.WriteAllText(input, "<html><head><style>p { color: red; }</style></head><body><h1>Quarterly report</h1><p>Sales &amp; <b>costs</b> rose.</p></body></html>");

			Run("ConvertHtmlToPdf", input, pdf);

			string text = PdfText(pdf);
			Assert.That(text, Does.Contain("Quarterly report").And.Contain("Sales & costs rose."));
			Assert.That(text, Does.Not.Contain("<").And.Not.Contain("color"));
			Assert.That(statuses.Last(), Does.EndWith(" : Printing finished (0)"));
		}

		[Test]
		public void AnOutputThatCannotBeWrittenShowsThePrinterError()
		{
			// The "missing" folder is never created, so saving fails and the job ends with the
			// write error code 2.
			string input = Path.Combine(folder, "short.txt"), pdf = Path.Combine(folder, "missing", "short.pdf");
			File.WriteAllText(input, "Short");

			Run("Convert", input, pdf);

			Assert.That(messages, Has.Exactly(1).Contains(pdf));
			Assert.That(statuses.Last(), Does.EndWith(" : Printing finished (2)"));
			Assert.That(statuses, Has.None.EndsWith("(0)"));
			Assert.That(File.Exists(pdf), Is.False);
		}
	}
}
