using System;
using System.Runtime.InteropServices;

namespace elmevio.ccw.server
{
	/// <summary>
	/// Dual interface: callable by DispId through late binding and through the vtable; DispIds and
	/// member order must stay fixed for existing clients.
	/// </summary>
	[ Guid( "F0F1F2F3-000A-4ecf-B448-202D44B7CF6C" ),
	  InterfaceType( ComInterfaceType.InterfaceIsDual ),
	  ComVisible( true )
	]
	public interface ElmeVioMain
	{
		/*
		 * Drukowanie i wyświetlanie raportu
		 */
		
		[DispId(0x200)] string DeviceName { get; set; }
		
		[DispId(0x201)] string DeviceSettings { get; set; }

		//plik do drukowania docelowego
		[DispId(0x202)] string PrintToFilePath { get; set; }

		[DispId(0x203)] int PrintFromPage { get; set; }
		[DispId(0x204)] int PrintToPage { get; set; }

		[DispId(0x205)] int Duplex { get; set; }
		[DispId(0x206)] int Copies { get; set; }

		[DispId(0x207)] int SortCopies { get; set; }

		[DispId(0x208)] int MarginL { get; set; }
		[DispId(0x209)] int MarginT { get; set; }
		
		/// <summary>
		/// Extra tabs only; DispId 0x210 follows 0x209 in hex, skipping 0x20A to 0x20F.
		/// </summary>
		[DispId(0x210)]			int PaperSource { get; set; }
		
		//Wykonanie raportu w środowisku generowania i edytowania
		[DispId(0x301)] void PrintOut();
		
		[DispId(0x302)] void Edit();
		
		[DispId(0x303)] void View();

		//zachowywanie bieżącego formatu wydruku do pliku
		[DispId(0x304)] void ExportToPDF(int _append);

		[DispId(0x305)] void CloseApp();

		/*
		* pobieranie i ustawianie danych
		*/
		
		//OUT - działanie na i/o raportu
		//QUERY - pobieranie właściwości
		[DispId(0x401)] string GetParameterNameByIndex(int _ndx);
		[DispId(0x402)] int GetParameterIndexByName(string _name);
		[DispId(0x403)] string GetParameterTypeByIndex(int _ndx);
		[DispId(0x404)] string GetParameterTypeByName(string _name);
		[DispId(0x405)] string GetParameterValueByIndex(int _ndx);
		[DispId(0x406)] string GetParameterValueByName(string _name);
		
		//COMMAND - zmiana argumentów wykonania raportu
		[DispId(0x407)] void SetParameterValueByIndex(int _ndx, string _value);
		[DispId(0x408)] void SetParameterValueByName(string _name, string _value);
		
		//PROPERTY - ustawienia klasy CCW
		[DispId(0x409)]	int ParametersCount{get;}
		
		/*
		* Prywatna obsługa z boku OO lub MSO
		*/
		
		//DEBUG - parametry wyjścia błędów JBuildera
		[DispId(0x500)]	int DebugMode{ get; set; }
		
		[DispId(0x501)]	string LastError{ get; }	
		
		[DispId(0x502)]	int EditReturnCode { get; }
		
		[DispId(0x503)]	int ReportSaved{ get; set; }

		//ustawienia połączenia
		[DispId(0xA01)]	string ConnectString{ get; set; }
		[DispId(0xA02)]	string ConnectStringCnf{ get; set; }
		
		//Properties
		[DispId(0xB03)]	string BodyFilePath{ get; set; }
		
		[DispId(0xB04)]	int ReportType{ get; set; }
		[DispId(0xB05)]	int EditMode{ get; set; }
		
		//odczyt schematu danych
		[DispId(0xC01)]	string StdSchemaFilePath{ get; set; }
		
		[DispId(0xC02)]	string UsrSchemaFilePath{ get; set; }

		//wybór czytanego widoku dla poszerzonych klasy
		//w oparciu o proste filtrowanie z ReportSchema
		[DispId(0xC03)]	string SchemaFilterName{ get; set; }
		
		//argumenty raportu typu Filter - specyficzna dla aplikacji forma argumentów kwalifikacji
		[DispId(0xD01)]	string Filter{ get; set; }
		
		[DispId(0xD02)]	string FilterTables{ get; set; }

		[DispId(0xD03)]	string SortOrder{ get; set; }
		
		//Hasło dla poweruser (generator wydruków)
		[DispId(0xE01)]	string PowerUserPwd{ get; set; }

		// ElmeVio application version
		[DispId(0xE02)]	string ElmeVioVersion{ get; }
		
		/// <summary>
		/// Int flags rather than bool, matching the -1/0/1 convention of TypeHelper.
		/// </summary>
		[DispId(0xF01)]	int EditInProgress{ get; }

		[DispId(0xF02)]	int ViewInProgress{ get; }

		//Dodanie atrybutów kontekstu dla Web Services
		[DispId(0x601)]	void AddContextAttribute(string attrib);

		[DispId(0x602)]	void AddSecurityAccessibleAttribute(string attribute);

		[DispId(0x603)]	void AddSecurityForbiddenObject(string obj);

		[DispId(0x604)]	void AddSecurityForbiddenField(string obj, string field);

		[DispId(0x605)]	void AddSecurityObligatoryFilter(string obj, string filter);

		[DispId(0x606)]	void SetMassPrintoutGUID(string guid);
	}
}
