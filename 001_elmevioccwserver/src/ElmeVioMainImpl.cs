/*
 * Exposes a COM object that gathers report, database, print, edit and security settings from a COM
 * client and passes them as one command to an external process through ProcessMgr. Setters never
 * change state in place: each swaps in a rebuilt command, print-params, edit-params or security
 * value. Edit, View, PrintOut and ExportToPDF choose the execution kind and call doExecution,
 * which merges in the report parameters and the security rules before sending. The parameter
 * functions share one lazily built ParametersFunc, taken from the report file or from an empty
 * list or form template. Clients then poll the progress, return-code and saved properties, and
 * most failures surface through the read-once LastError.
 */
using System;
using System.IO;
using System.Runtime.InteropServices;
using System.Text.RegularExpressions;
using elmevio.ccw.server.ocean;
using elmevio.ccw.server.types;
using elmevio.ccw.server.host;
using Bool = elmevio.ccw.server.types.helpers.Bool;

namespace elmevio.ccw.server
{
	/// <summary>
	/// COM-visible implementation of ElmeVioMain. Each setter rebuilds an immutable command,
	/// print-params, edit-params or security value and reassigns the field; nothing is launched
	/// until Edit, View, PrintOut or ExportToPDF runs doExecution.
	/// </summary>
	[Guid("F0F1F2F3-000B-4ecf-B448-202D44B7CF6C")]	// GUID atrybut do generowania *.tlb
	[ClassInterface(ClassInterfaceType.None)]
	[ProgId("ElmeVioMain")]							// Identyfikacja do generowania w Win Regestry 
	[ComVisible(true)]

	public class ElmeVioMainImpl : ElmeVioMain
	{
		// --- Version ---

		private static readonly String VERSION = "3.20-optima";

		// --- Przydatne skróty ---

		private static readonly String FILE_SEPARATOR = "\\";
		/// <summary>
		/// Roaming application-data folder of the current user; it is the root of USER_DATA_DIR.
		/// </summary>
		private static readonly String BASE_DIR = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData);
		/// <summary>
		/// Per-user folder keyed by VERSION and ending with a separator; the constructor passes it
		/// to ScmLogs.CreateLogs as the log location.
		/// </summary>
		private static readonly String USER_DATA_DIR = BASE_DIR + FILE_SEPARATOR + "Dalnerix" + FILE_SEPARATOR + "OCEANElmeVio" + FILE_SEPARATOR + VERSION + FILE_SEPARATOR;

		// --- Power User password ---

		private static readonly String POWER_USER_PWD = "<POWER_USER_PASSWORD>";

		// --- Poszczególne atrybuty ElmeVioMain w Object Model Compatibility ---

		private static readonly Object sync = new Object();
		/// <summary>
		/// Static, so it is shared by every instance in the process; guarded by sync so that log
		/// setup runs only for the first object created.
		/// </summary>
		private static bool running = false;
		/// <summary>
		/// Holds the command under construction; doExecution overwrites its params and security
		/// just before sending, so values stored there by other code are replaced.
		/// </summary>
		private CCWCommand command;
		private CCWPrintParams printParams;
		private CCWEditParams editParams;
		private CCWSecurity security;
		/// <summary>
		/// Lazily set by getParametersFunc and never cleared in the shown code, so later changes to
		/// BodyFilePath or ReportType do not rebuild it.
		/// </summary>
		private ParametersFunc paramsFuncOrNull = null;
		/// <summary>
		/// 1 asks for a listing, 2 for a form; getParametersFunc resets it to 0 once a real report
		/// file is loaded.
		/// </summary>
		private int createNewReportType = 0;
		/// <summary>
		/// Last exit code recorded by getProcessProgress; 111 and -1 are never stored here.
		/// </summary>
		private int editReturnCode = 0;
		private bool reportSaved = false;
		private bool debugMode;
		private String lastError = "";
		/// <summary>
		/// Baseline write time of the report file, compared by ReportSaved to detect a save;
		/// DateTime.MinValue means no baseline yet.
		/// </summary>
		private DateTime grsLastWriteTime = new DateTime();

		//--- Konstruktor klasy ElmeVioMainImpl

		public ElmeVioMainImpl()
		{
			// The lock makes the check-and-set of running atomic, so two COM objects created at
			// once cannot both initialise the logs.
			lock (sync)
			{
				if (!running)
				{
					running = true;
					elmevio.ccw.server.host.ScmLogs.CreateLogs("ccw", "cur12opt13_20071007_dotnet", true, USER_DATA_DIR);

					var version = Environment.OSVersion;
					Console.WriteLine("OS: " + version.Platform + " (" + version.ToString() + ")");
					Console.WriteLine(".NET: " + Environment.Version);
				}
				else
				{
					WriteLine("create next com object");
				}
			}
			// Starts from empty edit and security values and an Edit command, so the getters work
			// before any setter is called.
			this.editParams = CCWEditParams.create(null, 0, CCWContextAttrs.EMPTY, null);
			this.security = CCWSecurity.create(CCWAccessibleAttrs.EMPTY, CCWForbiddenObjects.EMPTY, CCWForbiddenFields.EMPTY, CCWObligatoryFilters.EMPTY);
			this.command = CCWCommand.create("", "", "", CCWParams.EMPTY, security, CCWCommandExec.createEdit(editParams));
			this.printParams = CCWPrintParams.create(null, null, null, null, null, null, null, null, null, null, null, null);
			this.paramsFuncOrNull = null;
			this.lastError = "";
			this.debugMode = true;
		}

		// --- Implementacja atrybutów i metod z ElmeVioMain ---

		// [GetProperty]	LastError As String
		public String LastError {
			// Read-and-clear: a second read returns "" unless a new error was recorded in between.
			get {
				String r = lastError;
				lastError = "";
				return r;
			}
		}

		// [PropPut] 		ODBC_ConnectString	As String 
		// [PropGet] 		GetConnectString	As String 
		public String ConnectString {
			get {
				WriteLine("GetConnectString: " + shortenForLog(command.getDatabase()) + "...");
				return command.getDatabase();
			}
			set {
				// Only the first 20 characters are logged, which keeps the credentials at the end
				// of the string out of the log.
				WriteLine("SetConnectString: " + shortenForLog(value) + "...");
				// Runs before any state change, so an invalid string throws to the COM caller and
				// leaves both the command and reportSaved as they were.
				ElmeVioMainImpl.checkConnectString(value);
				// A new database invalidates any earlier save detection.
				reportSaved = false;
				command = command.setDatabase(value);
			}
		}

		// [PropPut] 		ODBC_ConnectString_Cnf	As String 
		// [PropGet] 		ODBC_ConnectString_Cnf	As String 
		public String ConnectStringCnf {
			get {
				WriteLine("GetConnectStringCnf: <not implemented>");
				return "";
			}
			set {
				WriteLine("SetConnectStringCnf: <not implemented> : " + shortenForLog(value) + "...");
			}
		}

		// [PropPut] 		BodyFilePath		As String 
		// [PropGet] 		GetBodyFilePath		As String 
		public String BodyFilePath {
			get {
				WriteLine("GetBodyFilePath: " + command.getRaportFile());
				return command.getRaportFile();
			}
			set {
				// The size is only for the log; -1 marks a missing file.
				long size = -1;
				if (File.Exists(value))
				{
					size = new FileInfo(value).Length;
				}
				WriteLine("SetBodyFilePath: " + value + " (" + size + ")");
				// The path is stored even if the file does not exist, because a missing file is a
				// valid input: getParametersFunc then builds a new-report template.
				command = command.setRaportFile(value);

				if (!File.Exists(value))
				{
					lastError = "Nieprawidłowa ścieżka do pliku raportu";
				}
			}
		}

		// [PropPut] 		ReportType		As Long 
		// [PropGet] 		GetReportType		As Long 
		public int ReportType {
			get {
				WriteLine("GetReportType: " + createNewReportType);
				return createNewReportType;
			}
			set {
				WriteLine("SetReportType: " + value);
				// Any value is stored, even an invalid one, and the init report is still updated:
				// 1 gives a listing and every other value gives a non-listing, so 3 behaves like 2
				// apart from the error.
				createNewReportType = value;
				ensureInitReport();
				// ensureInitReport must run first because tryGetInitReport may return null, and
				// setListing would then have no object to act on.
				editParams = editParams.setInitReport(editParams.tryGetInitReport().setListing(value == 1));

				if (value != 1 && value != 2)
				{
					lastError = "Nieprawidłowa wartość parametru ReportType";
				}
			}
		}


		// [PropPut] 		StdSchemaFilePath	As String 
		// [PropGet] 		GetStdSchemaFilePath	As String 
		public String StdSchemaFilePath {
			get {
				WriteLine("GetStdSchemaFilePath: " + command.getUfnFile());
				return command.getUfnFile();
			}
			set {
				WriteLine("SetStdSchemaFilePath: " + value);
				command = command.setUfnFile(value);
				if (!File.Exists(value))
				{
					lastError = "Nieprawidłowa ścieżka do pliku z przyjaznymi nazwami";
				}
			}
		}

		// [PropPut] 		UserSchemaFilePath As String 
		// [PropGet] 		GetUserSchemaFilePath As String 
		public String UsrSchemaFilePath {
			get {
				WriteLine("GetUserSchemaFilePath: <not implemented>");
				return "";
			}
			set {
				WriteLine("SetUserSchemaFilePath: <not implemented> : " + value);
			}
		}

		// [PropPut] 		SchemaFilterName As String 
		// [PropGet] 		GetSchemaFilterName As String 
		public String SchemaFilterName {
			get
			{
				WriteLine("GetSchemaFilterName: <not implemented>");
				return "";
			}
			set
			{
				WriteLine("SetSchemaFilterName: <not implemented> : " + value);
			}
		}

		// [PropPut] 		Filter			As String 
		// [PropGet] 		GetFilter			As String 
		public String Filter {
			get {
				WriteLine("GetFilter: <not implemented>");
				return "";
			}
			set {
				WriteLine("SetFilter: <not implemented>");
			}
		}

		// [PropPut] 		FilterTables		As String 
		// [PropGet] 		GetFilterTables		As String 
		public String FilterTables {
			get {
				WriteLine("GetFilterTables: <not implemented>");
				return "";
			}
			set {
				WriteLine("SetFilterTables: " + value);
				String tableName = value;
				// Null or empty leaves the init report untouched and creates none.
				if (tableName == null || tableName.Equals("")) {
					return;
				}
				// Only the first table is used: "Orders,Items" becomes "Orders".
				if (tableName.IndexOf(",") != -1) {
					tableName = tableName.Substring(0, tableName.IndexOf(","));
				}
				WriteLine("SetFilterTables: firstTable=" + tableName);
				ensureInitReport();
				editParams = editParams.setInitReport(editParams.tryGetInitReport().setObject(tableName));
			}
		}

		// [PropPut] 		GetSortOrder		As String 
		// [PropPut] 		SortOrder		As String 
		public String SortOrder {
			get{
				WriteLine("GetSortOrder:");
				return "";
			}
			set {
				WriteLine("SetSortOrder: " + value);
				// Unlike FilterTables, a null value throws here, because Equals is called on it.
				if (value.Equals(""))
				{
					return;
				}
				// Sort order needs an init report created earlier by ReportType or FilterTables;
				// it never creates one itself.
				if (editParams.tryGetInitReport() == null) 
				{					
					WriteLine("ERR: No init report");
					return;
				}
				String tableField = value;
				if (tableField.IndexOf(",") != -1) {
					tableField = tableField.Substring(0, tableField.IndexOf(","));
				}
				// Takes the first comma-separated entry and turns ":Key" into "_":
				// "Orders:KeyName,Date" becomes "Orders_Name".
				tableField = tableField.Replace(":Key", "_");
				// Replaces any earlier sort fields with a one-field list instead of appending.
				editParams = editParams.setInitReport(editParams.tryGetInitReport().setSortFields(CCWSortFields.EMPTY.add(tableField)));
			}
		}

		// [PropPut] 		PowerUserPwd		As String 
		// [PropGet] 		GetPowerUserPwd		As String 
		public String PowerUserPwd{
			get{
				WriteLine("GetPowerUserPwd: <not implemented>");
				return "";
			}
			set {
				WriteLine("SetPowerUserPwd: ...");
				// Needs an exact, case-sensitive match; a wrong value leaves the current
				// power-user flag as it is, so it is never switched off here.
				if (value.Equals(POWER_USER_PWD))
				{
					editParams = editParams.setPowerUser(Bool.TRUE);
				}
			}
		}

		// [PropPut] 		DeviceName		As String 
		// [PropGet] 		GetDeviceName		As String 
		public String DeviceName {
			get {
				WriteLine("GetDeviceName: " + printParams.tryGetDeviceName());
				return TypeHelper.returnNonNullStr(printParams.tryGetDeviceName());
			}
			set {
				WriteLine("SetDeviceName: " + value);
				// Wrapped in the helper String type so that print params can tell a value that was
				// set from one that was never set.
				printParams = printParams.setDeviceName(new types.helpers.String(value));
			}
		}

		// [PropPut] 		DeviceSettings		As String 
		// [PropGet] 		GetDeviceSettings	As String 
		public String DeviceSettings {
			get {
				WriteLine("GetDeviceSettings: <not implemented>");
				return "";
			}
			set {
				WriteLine("SetDeviceSettings: <not implemented> : ...");
			}
		}

		// [PropPut] 		PrintToFilePath		As String 
		// [PropGet] 		GetPrintToFilePath	As String 
		public String PrintToFilePath {
			get {
				WriteLine("GetPrintToFilePath: " + printParams.tryGetPrintToFilePath());
				return TypeHelper.returnNonNullStr(printParams.tryGetPrintToFilePath());
			}
			set {
				WriteLine("SetPrintToFilePath: " + value);
				printParams = printParams.setPrintToFilePath(new types.helpers.String(value));
			}
		}

		// [PropPut] 		PrintFromPage		As Long 
		// [PropGet] 		GetPrintFromPage	As Long 
		public int PrintFromPage {
			get {
				WriteLine("GetPrintFromPage: " + printParams.tryGetPrintFromPage());
				return TypeHelper.returnNonNullInt(printParams.tryGetPrintFromPage());
			}
			set {
				WriteLine("SetPrintFromPage: " + value);
				// -1 clears the page limit, so all pages are printed.
				if (value == -1)
				{
					printParams = printParams.setPrintFromPage(null);
				}
				else
				{
					// COM page numbers start at 1 and are stored zero-based: page 3 is stored as
					// 2. The getter returns the stored value without adding the 1 back.
					printParams = printParams.setPrintFromPage(TypeHelper.getJLong(value - 1));
				}
			}
		}

		// [PropPut] 		PrintToPage		As Long 
		// [PropGet] 		GetPrintToPage		As Long 
		public int PrintToPage {
			get {
				WriteLine("GetPrintToPage: " + printParams.tryGetPrintToPage());
				return TypeHelper.returnNonNullInt(printParams.tryGetPrintToPage());
			}
			set {
				WriteLine("SetPrintToPage: " + value);
				if (value == -1)
				{
					printParams = printParams.setPrintToPage(null);
				}
				else
				{
					printParams = printParams.setPrintToPage(TypeHelper.getJLong(value - 1));
				}
			}
		}

		// [PropPut] 		Duplex			As Long 
		// [PropGet] 		GetDuplex		As Long 
		public int Duplex {
			get {
				WriteLine("GetDuplex: " + printParams.tryGetDuplex());
				return TypeHelper.returnNonNullBool(printParams.tryGetDuplex()) + 1;
			}
			set {
				WriteLine("SetDuplex: " + value);
				// Values of 2 or more mean duplex; 0 and 1 both mean simplex.
				printParams = printParams.setDuplex(value > 1 ? Bool.TRUE : Bool.FALSE);
			}
		}

		// [PropPut] 		Copies			As Long 
		// [PropGet] 		GetCopies		As Long 
		public int Copies {
			get {
				WriteLine("GetCopies: " + printParams.tryGetCopies());
				return TypeHelper.returnNonNullInt(printParams.tryGetCopies());
			}
			set {
				WriteLine("SetCopies: " + value);
				printParams = printParams.setCopies(TypeHelper.getJLong(value));
			}
		}

		// [PropPut] 		SortCopies		As Long 
		// [PropGet] 		GetSortCopies		As Long 
		public int SortCopies {
			get {
				WriteLine("GetSortCopies: " + printParams.tryGetSortCopies());
				return TypeHelper.returnNonNullBool(printParams.tryGetSortCopies());
			}
			set {
				WriteLine("SetSortCopies: " + value);
				printParams = printParams.setSortCopies(TypeHelper.getBoolValue(value));
			}
		}

		// [PropPut] 		MarginL			As Long 
		// [PropGet] 		GetMarginL		As Long 
		public int MarginL {
			get {
				WriteLine("GetMarginL: " + printParams.tryGetMarginL());
				return TypeHelper.returnNonNullInt(printParams.tryGetMarginL());
			}
			set {
				WriteLine("SetMarginL: " + value);
				printParams = printParams.setMarginL(TypeHelper.getJLong(value));
			}
		}

		// [PropPut] 		MarginT			As Long 
		// [PropGet] 		GetMarginT		As Long 
		public int MarginT {
			get {
				WriteLine("GetMarginT: " + printParams.tryGetMarginT());
				return TypeHelper.returnNonNullInt(printParams.tryGetMarginT());
			}
			set {
				WriteLine("SetMarginT: " + value);
				printParams = printParams.setMarginT(TypeHelper.getJLong(value));
			}
		}

		// [PropPut] 		PaperSource		As Long 
		// [PropGet] 		GetPaperSource		As Long 
		public int PaperSource {
			get {
				WriteLine("GetPaperSource: " + printParams.tryGetPaperSource());
				return TypeHelper.returnNonNullInt(printParams.tryGetPaperSource());
			}
			set {
				WriteLine("SetPaperSource: " + value);
				printParams = printParams.setPaperSource(TypeHelper.getJLong(value));
			}
		}

		// --- wymagane metody ---

		// --------------------------------------------------
		private void doExecution()
		{
			try
			{
				// The process is set up before the parameters are built, so an error from
				// getParametersFunc (for example no report file) lands in the catch with the
				// process already initialised.
				ProcessMgr.initProcess();
				// Parameters and security are attached only now, so all Add* and
				// SetParameterValue* calls made before Edit, View, PrintOut or ExportToPDF take
				// effect.
				command = command.setParams(getCCWParams());
				command = command.setSecurity(security);
				ProcessMgr.outCCWCommand(command);
				// Logs a copy with the database replaced by "####"; because the command is
				// immutable, the command that was sent keeps the real connection string.
				WriteLine(command.setDatabase("####"));
				WriteLine("Execute *** " + command.getExec().ToString().Substring(0, 4));
			}
			catch (Exception e)
			{
				WriteLine("ERR: " + e.Message);
				lastError = e.Message;
			}
		}

		// --------------------------------------------------
		private void ensureInitReport()
		{
			// Creates a default init report only when none exists, so values set earlier by
			// ReportType or FilterTables are kept.
			if (editParams.tryGetInitReport() == null) {
				editParams = editParams.setInitReport(CCWInitReport.create("", true, CCWSortFields.EMPTY));
			}
		}

		// --------------------------------------------------
		public void Edit()
		{
			// Uses the edit params as they are at call time; later edit setters affect only the
			// next Edit.
			command = command.setExec(CCWCommandExec.createEdit(editParams));
			doExecution();
		}

		// --------------------------------------------------
		public void View()
		{
			// View, PrintOut and ExportToPDF all take the same printParams and differ only in the
			// execution kind.
			command = command.setExec(CCWCommandExec.createView(printParams));
			doExecution();
		}

		// --------------------------------------------------
		public void PrintOut()
		{
			command = command.setExec(CCWCommandExec.createPrint(printParams));
			doExecution();
		}

		// --------------------------------------------------
		public void ExportToPDF(int _append)
		{
			command = command.setExec(CCWCommandExec.createPdf(printParams));
			doExecution();
		}

		// --------------------------------------------------
		private int getProcessProgress()
		{
			// Checked before the exit code is read, so a process that has gone away reports 0 and
			// sets LastError.
			if (ProcessMgr.hasExited()) {
				Console.WriteLine("ppb: 0 has exited");
				lastError = "ElmeVioExec zakończył działanie";
				return 0;
			}
			try
			{
				var exitCode = ProcessMgr.inExitCode();
				// -1 from inExitCode means the process has not finished yet, which is reported as
				// 1, still in progress.
				if (exitCode == - 1)
				{
					return 1;
				}
				else if (exitCode == 111)
				{
					// Returned without storing it in editReturnCode, so EditReturnCode keeps its
					// earlier value.
					return 111;			/* reserved ERR code for Optima*/
				}
				else
				{
					// Any other code ends the run: it is kept for EditReturnCode and reported as
					// 0.
					editReturnCode = exitCode;
					Console.WriteLine("Exit: " + editReturnCode);
					return 0;
				}
			}
			catch (SystemException e)
			{
				Console.WriteLine(e);
				lastError = e.Message;
				return 0;
			}
		}

		// --------------------------------------------------
		
		// [GetProperty]	EditInProgress	As Long 
		public int EditInProgress {
			get {
				// Both 1 and 111 read as still in progress, so a client that polls for 0 keeps
				// waiting while the code is 111.
				return (getProcessProgress() == 0) ? 0 : 1;
			}
		}

		// [GetProperty]	ViewInProgress	As Long 
		public int ViewInProgress {
			get {
				// Same check as EditInProgress; the two properties do not tell an edit run from a
				// view run.
				return (getProcessProgress() == 0) ? 0 : 1;
			}
		}

		// --------------------------------------------------
		// Funkcje obsługi Systemu Twórcy Parametrów

		// [Function]   GetParameterByIndex ( Index: Long ) As String
		public String GetParameterNameByIndex(int _ndx)
		{
			try
			{
				// Every parameter function first builds the shared ParametersFunc, so calling one
				// before BodyFilePath is set fails with the error caught below.
				var r = getParametersFunc().GetParameterNameByIndex(_ndx);
				WriteLine("GetParameterNameByIndex({0}) = {1}", _ndx, r);
				return r;
			}
			catch (Exception e)
			{
				lastError = e.Message;
				return "";
			}
		}

		// [Function]   GetParameterIndexByName ( Name: String ) As Long
		public int GetParameterIndexByName(String _name)
		{
			try
			{
				var r = getParametersFunc().GetParameterIndexByName(_name);
				WriteLine("GetParameterIndexByName({0}) = {1}", _name, r);
				return r;
			}
			catch (Exception e)
			{
				lastError = e.Message;
				return 0;
			}
		}
		
		// [Function]   GetParameterTypeByIndex ( Index: Long ) As String
		public String GetParameterTypeByIndex(int _ndx)
		{
			try
			{
				var r = getParametersFunc().GetParameterTypeByIndex(_ndx);
				// The name lookup goes through the public method, so it is logged too, and a
				// failure there yields "" and sets LastError.
				var name = GetParameterNameByIndex(_ndx);
				// These names are forced to "integer" whatever the report file says; the by-name
				// variant overrides only TrNID and PrEID.
				if (name.Equals("TrNID") || name.Equals("PrEID") || name.Equals("Identyfikator"))
				{
					r = "integer";
				}
				WriteLine("GetParameterTypeByIndex({0}) = {1}", _ndx, r);
				return r;
			}
			catch (Exception e)
			{
				lastError = e.Message;
				return "";
			}
		}

		// [Function]   GetParameterType ( Name: String ) As String
		public String GetParameterTypeByName(String _name)
		{
			try
			{
				var r = getParametersFunc().GetParameterTypeByName(_name);
				// Overrides only TrNID and PrEID; Identyfikator keeps the type the report gives.
				if (_name.Equals("TrNID") || _name.Equals("PrEID"))
				{
					r = "integer";
				}
				WriteLine("GetParameterTypeByName({0}) = {1}", _name, r);
				return r;
			}
			catch (Exception e) 
			{
				lastError = e.Message;
				return "";
			}
		}

		// [Function]   GetParameterValueByIndex ( Index: Long ) As String
		public String GetParameterValueByIndex(int _ndx)
		{
			try
			{
				var r = getParametersFunc().GetParameterValueByIndex(_ndx);
				WriteLine("GetParameterValueByIndex({0}) = {1}", _ndx, r);
				return r;
			}
			catch (Exception e) 
			{
				lastError = e.Message;
				return "";
			}
		}

		// [Function]   GetParameterValueByName ( Name: String ) As String
		public String GetParameterValueByName(String _name)
		{
			try
			{
				var r = getParametersFunc().GetParameterValueByName(_name);
				WriteLine("GetParameterValueByName({0}) = {1}", _name, r);
				return r;
			}
			catch (Exception e) 
			{
				lastError = e.Message;
				return "";
			}
		}

		// [Function]   SetParameterValueByIndex ( Index: Long ; Value: String )
		public void SetParameterValueByIndex(int _ndx, String _value)
		{
			try
			{
				getParametersFunc().SetParameterValueByIndex(_ndx, _value);
				WriteLine("SetParameterValueByIndex({0}, {1})", _ndx, _value);
			}
			catch (Exception e)
			{
				lastError = e.Message;
			}
		}

		// [Function]   SetParameterValueByName ( Name: String ; Value: String )
		public void SetParameterValueByName(String _name, String _value)
		{
			try
			{
				getParametersFunc().SetParameterValueByName(_name, _value);
				WriteLine("SetParameterValueByName({0}, {1})", _name, _value);
			}
			catch (Exception e)
			{
				lastError = e.Message;
			}
		}

		// [GetProperty]   ParametersCount As Long 
		public int ParametersCount {
			get {
				// Unlike the other parameter functions, exceptions here are not caught and reach
				// the COM caller.
				var r = getParametersFunc().GetParametersCount();
				WriteLine("ParametersCount: {0}", r);
				return r;
			}
		}

		// --------------------------------------------------
		private ParametersFunc getParametersFunc()
		{
			// Built once: the state of the report file at the first parameter call decides between
			// loading and a new template.
			if (paramsFuncOrNull == null)
			{
				String fname = command.getRaportFile();
				// An empty path is rejected outright, whereas a path to a missing file falls
				// through to the template branch.
				if (fname.Equals(""))
				{
					throw Err.err("file must be set before parameters operations");
				}
				bool exists = ensureReportFile();
				if (exists)
				{
					// An existing report defines its own parameters, so the pending init report
					// and the new-report type are dropped.
					paramsFuncOrNull = ParametersFunc.mkFunc(fname);
					editParams = editParams.setInitReport(null);
					createNewReportType = 0;
				}
				else
				{
					// No usable file: type 2 gets a form template keyed by "Identyfikator"; every
					// other type, including the default 0, gets a list template keyed by
					// "CDN_GUID".
					if (createNewReportType == 2)
					{
						paramsFuncOrNull = ParametersFunc.mkInitForm("Identyfikator");
					}
					else
					{
						paramsFuncOrNull = ParametersFunc.mkInitList("CDN_GUID");
					}
				}
			}
			return paramsFuncOrNull;
		}

		// --------------------------------------------------
		private bool ensureReportFile()
		{
			String fname = command.getRaportFile();
			// An empty file counts as missing, so a zero-byte placeholder leads to a new-report
			// template.
			if (File.Exists(fname) && new FileInfo(fname).Length > 0) {
				// Recording the write time here gives ReportSaved the baseline it compares
				// against.
				grsLastWriteTime = new FileInfo(fname).LastWriteTimeUtc;
				WriteLine("ensureReportFile: 1 grsLWT=" + grsLastWriteTime);
				return true;
			}
			// MinValue tells ReportSaved to take the first write time it sees as the baseline.
			grsLastWriteTime = DateTime.MinValue;
			WriteLine("ensureReportFile: 2 grsLWT=" + grsLastWriteTime);
			return false;
		}

		// --------------------------------------------------
		private CCWParams getCCWParams() 
		{
			return getParametersFunc().GetParameters();
		}

		// --------------------------------------------------
		// http://www.csharp-examples.net/regular-expression-match-groups/

		private static void checkConnectString(String value)
		{
			try {
				// Case-insensitive and requires all five keys in this order, each ending with ';':
				// "server=a;database=b;trusted_Connection=no;uid=u;pwd=p;" passes.
				String pattern = "server=(.*);database=(.*);trusted_Connection=(.*);uid=(.*);pwd=(.*);";

				//	".NET Framework Regular Expressions." Internet: http://msdn.microsoft.com/library/?url=/library/en-us/cpref/html/frlrfsystemtextregularexpressionsregexclasstopic.asp

				MatchCollection matches = Regex.Matches(value, pattern, RegexOptions.IgnoreCase);

				// With no match, indexing the empty collection throws, and the catch turns that
				// into the generic error below.
				Match match = matches[0];

				String server = match.Groups[1].Value;
				String database = match.Groups[2].Value;
				String trustedConnection = match.Groups[3].Value;
				String uid = match.Groups[4].Value;
				String pwd = match.Groups[5].Value;
			} catch {
				// Any failure above, including a null value, becomes this one message; the
				// original exception is dropped.
				throw new Exception("Nieprawidłowe dane do połączenia z bazą");
			}
		}

		// --------------------------------------------------
		private static String shortenForLog(String s)
		{
			// "abcdefghijklmnopqrstuvwxyz" is logged as its first 20 characters,
			// "abcdefghijklmnopqrst".
			return s.Length > 20 ? s.Substring(0, 20) : s;
		}

		// --------------------------------------------------
		
		// [GetProperty]	EditReturnCode As Long 
		public int EditReturnCode {
			get {
				WriteLine("GetEditReturnCode: " + editReturnCode);
				return editReturnCode;
			}
		}

		// [PropPut] 		EditMode		As Long 
		// [PropGet] 		GetEditMode		As Long 
		public int EditMode {
			get {
				WriteLine("GetEditMode: " + editParams.getEditMode());
				return editParams.getEditMode();
			}
			set {
				WriteLine("SetEditMode: " + value);
				editParams = editParams.setEditMode(value);
			}
		}

		// [Function]   AddContextAttribute ( Attrib As String! )
		public void AddContextAttribute(String attrib)
		{
			WriteLine("AddContextAttribute: " + attrib);
			// The attribute list is immutable: add returns a new list, which must be stored back
			// or the attribute is lost.
			var attrs = editParams.getContextAttrs().add(attrib);
			editParams = editParams.setContextAttrs(attrs);
		}

		// [Function]   AddSecurityAccessibleAttribute ( Attrib As String ) 
		public void AddSecurityAccessibleAttribute(String attrib)
		{
			WriteLine("AddSecurityAccessibleAttribute: " + attrib);
			// Security changes are kept in the field and only copied into the command by
			// doExecution.
			var attrs = security.getAccessibleAttrs().add(attrib);
			security = security.setAccessibleAttrs(attrs);
		}

		// [Function]   AddSecurityForbiddenObject ( Obj As String ) 
		public void AddSecurityForbiddenObject(String obj)
		{
			WriteLine("AddSecurityForbiddenObject: " + obj);
			var objs = security.getForbiddenObjects().add(obj);
			security = security.setForbiddenObjects(objs);
		}

		// [Function]   AddSecurityForbiddenField ( Obj As String, Field As String ) 
		public void AddSecurityForbiddenField(String obj, String field)
		{
			WriteLine("AddSecurityForbiddenField: " + obj + " " + field);
			// Each field pairs an object name with a field name.
			var f = CCWForbiddenField.create(obj, field);
			var flds = security.getForbiddenFields().add(f);
			security = security.setForbiddenFields(flds);
		}

		// [Function]   AddSecurityObligatoryFilter ( Obj As String, Filter As String ) 
		public void AddSecurityObligatoryFilter(String obj, String filter)
		{
			WriteLine("AddSecurityObligatoryFilter: " + obj + " " + filter);
			// Each filter is tied to the object it restricts.
			var f = CCWObligatoryFilter.create(obj, filter);
			var flts = security.getObligatoryFilters().add(f);
			security = security.setObligatoryFilters(flts);
		}

		// --------------------------------------------------

		// [GetProperty]	ReportSaved		As Long 
		// [PropPut] 		GetReportSaved	As Long
		public int ReportSaved {
			get
			{
				// Once true, the flag sticks and the file is no longer checked until it is set to
				// 0 or ConnectString is changed.
				if (!reportSaved && File.Exists(command.getRaportFile())) {
					DateTime grsActLW = new FileInfo(command.getRaportFile()).LastWriteTimeUtc;
					// With no baseline (the report was new or empty when loaded), the first write
					// time seen becomes the baseline, so this poll cannot report a save yet.
					if (grsLastWriteTime == DateTime.MinValue) {
						grsLastWriteTime = grsActLW;
						WriteLine("ReportSaved: 1 grsLWT=" + grsLastWriteTime);
					}
					// Only a write strictly later than the baseline counts: a file saved at 10:05
					// against a 10:00 baseline sets the flag and moves the baseline to 10:05.
					if (grsActLW.CompareTo(grsLastWriteTime) > 0) {
						grsLastWriteTime = grsActLW;
						WriteLine("ReportSaved: 2 grsLWT=" + grsLastWriteTime);
						reportSaved = true;
					}
				}
				WriteLine("GetReportSaved: " +  ( reportSaved ? 1 : 0 ) );
				return reportSaved ? 1 : 0;
			}
			set {
				WriteLine("SetReportSaved: " + value);
				// Any nonzero value sets the flag; 0 clears it and re-enables file checking on the
				// next read.
				reportSaved = value != 0;
			}
		}

		// [Function]   CloseApp() 
		public void CloseApp()
		{
			WriteLine("CloseApp");
			// Delegates the shutdown to ProcessMgr; no other state of this object is reset.
			ProcessMgr.close();
			WriteLine("Closed");
		}

		// [PropGet]	DebugMode		As Long 
		// [PropPut] 	DebugMode		As Long 
		public int DebugMode {
			get {
				return debugMode ? 1 : 0;
			}
			set {
				WriteLine("SetDebugMode: " + value);
			}
		}

		// [Function]	ElmeVioVersion() As String		
		public String ElmeVioVersion {
			get {
				return "13.0";
			}
		}

		// [Function]   SetMassPrintoutGUID (GUID As String) 
		public void SetMassPrintoutGUID(String guid) {
			WriteLine("SetMassPrintoutGUID: " + guid);
			// Goes into the print params, so it affects View, PrintOut and ExportToPDF but not
			// Edit.
			printParams = printParams.setMassPrintoutGUID(new types.helpers.String(guid));
		}

		// --------------------------------------------------
		private void WriteLine(String s, Object o) {
			// Logging depends on debugMode, which the constructor sets to true only after its own
			// logging call.
			if (debugMode) {
				Console.WriteLine(s, o);
			}
		}

		// --------------------------------------------------
		private void WriteLine(String s, Object o1, Object o2) {
			if (debugMode) {
				Console.WriteLine(s, o1, o2);
			}
		}

		// --------------------------------------------------
		private void WriteLine(Object o) {
			if (debugMode) {
				Console.WriteLine(o);
			}
		}
	}
}
