/*
 * Tests drive ElmeVioMainImpl the way the host does: set a connect string and report body, start a
 * command, poll EditInProgress until the generator answers, then check the files it wrote,
 * EditReturnCode and LastError. Parameter tests read names, types and defaults straight from
 * Raport.grs, and bad values are reported through LastError rather than thrown. The connect-string
 * setter is the one part that throws.
 */
using System;
using System.IO;
using System.Threading;
using Xunit;

namespace elmevio.ccw.server.Tests
{
	public class ElmeVioMainImplTests
	{
		/// <summary>
		/// The library's own folder, where Raport.grs and ElmeVioClient.exe lie side by side.
		/// </summary>
		private static readonly string DIR = Path.GetDirectoryName(typeof(ElmeVioMainImpl).Assembly.Location);
		private static readonly string GRS = Path.Combine(DIR, "Raport.grs");

		/// <summary>
		/// xUnit builds a fresh instance for every test, so this runs before each one, and it
		/// changes the directory for the whole process.
		/// </summary>
		public ElmeVioMainImplTests()
		{
			// Outside Windows ProcessMgr names ElmeVioClient.exe without its folder, so it is started
			// from the working directory.
			Environment.CurrentDirectory = DIR;
		}

		/// <summary>
		/// The connect string must pass the five-key check exercised below, or the setter throws.
		/// </summary>
		private static ElmeVioMainImpl open(string grs)
		{
			ElmeVioMainImpl report = new ElmeVioMainImpl();
			report.ConnectString = "server=localhost;database=CDN_Firma;trusted_Connection=no;uid=sa;pwd=x;";
			report.BodyFilePath = grs;
			return report;
		}

		/// <summary>
		/// Tests that change a report get a temp copy, so the shared Raport.grs stays as it is.
		/// </summary>
		private static string copy(string body)
		{
			string grs = Path.GetTempFileName();
			File.WriteAllText(grs, body);
			return grs;
		}

		// Polls as the host does until the generator has answered or ended.
		private static void wait(ElmeVioMainImpl report)
		{
			// The limit of 300 polls at 100 ms caps the wait near 30 seconds, so a silent
			// generator fails the next assertion instead of hanging.
			for (int i = 0; i < 300 && report.EditInProgress == 1; i++) Thread.Sleep(100);
		}

		[Fact]
		public void RunningAReport_EachCommandReachesTheGenerator()
		{
			// Edit makes the generator save the report file, which is why a copy is used here.
			ElmeVioMainImpl report = open(copy(File.ReadAllText(GRS)));
			string pdf = Path.GetTempFileName();
			report.PrintToFilePath = pdf;

			report.View();
			wait(report);
			report.ExportToPDF(0);
			wait(report);
			Assert.StartsWith("%PDF-", File.ReadAllText(pdf));
			// Deleting the export first means the next check can only pass if PrintOut writes the
			// file again.
			File.Delete(pdf);
			report.PrintOut();
			wait(report);
			// 100.50 is Kwota's default from the body, passed on to the generator.
			Assert.Contains("(Kwota = 100.50)", File.ReadAllText(pdf));
			report.Edit();
			wait(report);
			Assert.Equal(1, report.ReportSaved);
			Assert.Equal(0, report.EditReturnCode);
			Assert.Equal("", report.LastError);

			// A target the generator can't write: its exit code 1 is read back.
			report.PrintToFilePath = Path.Combine(pdf, "Raport.pdf");
			// PrintOut left pdf as a file, so a path beneath it can't be created.
			report.ExportToPDF(0);
			wait(report);
			Assert.Equal(1, report.EditReturnCode);

			report.CloseApp();
			wait(report);
			Assert.Equal("ElmeVioExec zakończył działanie", report.LastError);
		}

		[Fact]
		public void ReportParameters_ReadFromTheBodyAndSetWithTypeChecks()
		{
			ElmeVioMainImpl report = open(GRS);
			// Indices count from 0 in body order: Kwota is 1 and the entity parameter is 3.
			Assert.Equal(4, report.ParametersCount);
			Assert.Equal("Kwota", report.GetParameterNameByIndex(1));
			Assert.Equal("decimal", report.GetParameterTypeByName("Kwota"));
			Assert.Equal("entity", report.GetParameterTypeByIndex(3));
			Assert.Equal("100.50", report.GetParameterValueByIndex(1));

			// A rejected value doesn't throw: LastError is set and the old value stays.
			report.SetParameterValueByName("Kwota", "sto");
			Assert.Equal("Podana wartość 'sto' nie jest oczekiwanego typu: decimal", report.LastError);
			Assert.Equal("100.50", report.GetParameterValueByName("Kwota"));

			report.SetParameterValueByIndex(report.GetParameterIndexByName("Kontrahent"), "42");
			string pdf = Path.GetTempFileName();
			report.PrintToFilePath = pdf;
			report.ExportToPDF(0);
			wait(report);
			Assert.Contains("(Kontrahent = 42)", File.ReadAllText(pdf));
			report.CloseApp();
			wait(report);

			// An elem without a key is skipped: it is neither counted nor left as an empty slot.
			ElmeVioMainImpl skipped = open(copy(File.ReadAllText(GRS).Replace("<elem key=\"Kwota\">", "<elem>")));
			// Dropping Kwota's key leaves 3 of the 4 parameters.
			Assert.Equal(3, skipped.ParametersCount);
			skipped.GetParameterTypeByName("Kwota");
			Assert.Equal("Podano nieistniejącą nazwę parametru: Kwota", skipped.LastError);

			// An empty body gets the built-in listing key.
			ElmeVioMainImpl empty = open(copy(""));
			// With no parameters in the body, CDN_GUID alone sits at index 0.
			Assert.Equal("CDN_GUID", empty.GetParameterNameByIndex(0));
			empty.SetParameterValueByName("CDN_GUID", "7");
			Assert.Equal("7", empty.GetParameterValueByName("CDN_GUID"));
		}

		[Fact]
		public void ConnectString_NamesItsFiveKeysInOrderEachClosedBySemicolon()
		{
			ElmeVioMainImpl report = new ElmeVioMainImpl();
			report.ConnectString = "SERVER=s;DATABASE=d;TRUSTED_CONNECTION=yes;UID=;PWD=;";
			// The first case uses other key names, the second has the right keys in the wrong
			// order, and the third lacks the closing semicolon.
			foreach (string wrong in new[] { "Data Source=s;Initial Catalog=d", "database=d;server=s;trusted_Connection=no;uid=u;pwd=p;", "server=s;database=d;trusted_Connection=no;uid=u;pwd=p" })
			{
				Exception e = Assert.Throws<Exception>(() => report.ConnectString = wrong);
				Assert.Equal("Nieprawidłowe dane do połączenia z bazą", e.Message);
			}
			// Key case doesn't matter, empty uid and pwd pass, and a rejected value keeps the
			// earlier one.
			Assert.Equal("SERVER=s;DATABASE=d;TRUSTED_CONNECTION=yes;UID=;PWD=;", report.ConnectString);
		}

		[Theory]
		[InlineData("DataOd", "2024-02-29 23:59:59.5", true)]
		[InlineData("DataOd", "2023-02-29", false)]
		[InlineData("DataOd", "2024-04-31", false)]
		[InlineData("Kwota", "-.5", true)]
		[InlineData("Kwota", "5.", false)]
		[InlineData("TylkoAktywne", "FALSE", true)]
		[InlineData("TylkoAktywne", "True", false)]
		[InlineData("Kontrahent", "-7", true)]
		[InlineData("Kontrahent", "7a", false)]
		public void ParameterValue_IsCheckedAgainstItsType(string name, string value, bool accepted)
		{
			// An entity parameter (Kontrahent) is checked against the key type of the mapping.
			ElmeVioMainImpl report = open(GRS);
			report.SetParameterValueByName(name, value);
			// 2023-02-29 fails as a non-leap day, 5. fails with no digits after the point, and
			// FALSE passes where True doesn't.
			Assert.Equal(accepted ? "" : "Podana wartość '" + value + "' nie jest oczekiwanego typu: " + report.GetParameterTypeByName(name), report.LastError);
		}

		[Fact]
		public void PrintPages_CountFromOneForTheHostAndFromZeroForTheGenerator()
		{
			// -1 clears the limit; the getter gives the stored page, counted from 0.
			ElmeVioMainImpl report = new ElmeVioMainImpl();
			// Page 3 from the host is stored as 2.
			report.PrintFromPage = 3;
			report.PrintToPage = -1;
			Assert.Equal(2, report.PrintFromPage);
			// -1 comes back unchanged rather than shifted to -2.
			Assert.Equal(-1, report.PrintToPage);
		}
	}
}
