// One short example: it does the host's part (the ERP's print engine, which loads this library
// and isn't here) and no more. Run it from its output folder, where the generator stand-in
// ElmeVioClient.exe lies next to elmevioccwserver.dll.
using System;
using System.IO;
using System.Threading;
using elmevio.ccw.server;

namespace elmevio.ccw.example
{
	public class Program
	{
		public static void Main(string[] args)
		{
			string dir = AppDomain.CurrentDomain.BaseDirectory;
			ElmeVioMain report = new ElmeVioMainImpl();
			report.ConnectString = "server=localhost;database=CDN_Firma;trusted_Connection=no;uid=sa;pwd=optima;";
			report.BodyFilePath = Path.Combine(dir, "Raport.grs");

			// Parameters: read by index, set by name and by index.
			report.SetParameterValueByName("Kontrahent", "42");
			report.SetParameterValueByIndex(report.GetParameterIndexByName("DataOd"), "2024-06-30");
			for (int i = 0; i < report.ParametersCount; i++)
			{
				Console.WriteLine(report.GetParameterNameByIndex(i) + " (" + report.GetParameterTypeByIndex(i) + ") = " + report.GetParameterValueByIndex(i));
			}

			// Print options.
			report.PrintToFilePath = Path.Combine(dir, "Raport.pdf");
			report.PrintFromPage = 1;
			report.PrintToPage = -1;
			report.Copies = 1;

			report.View();
			while (report.ViewInProgress == 1) Thread.Sleep(100);
			Console.WriteLine("View: " + report.EditReturnCode + " " + report.LastError);

			report.ExportToPDF(0);
			while (report.EditInProgress == 1) Thread.Sleep(100);
			Console.WriteLine("ExportToPDF: " + report.EditReturnCode + " " + report.LastError + " -> " + report.PrintToFilePath);

			report.PrintOut();
			while (report.EditInProgress == 1) Thread.Sleep(100);
			Console.WriteLine("PrintOut: " + report.EditReturnCode + " " + report.LastError);

			report.Edit();
			while (report.EditInProgress == 1) Thread.Sleep(100);
			Console.WriteLine("Edit: " + report.EditReturnCode + " saved=" + report.ReportSaved + " " + report.LastError);

			report.CloseApp();
		}
	}
}
