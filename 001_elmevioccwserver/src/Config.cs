using System;
using System.Runtime.InteropServices;
namespace elmevio.ccw.server
{
/** Configuration constants.
 * @generated 2009-06-18 13:00:50 MSD,Mon
  */
[ComVisible(false)]
public class Config
{
	/** TYPE_LIB_GUID - The GUID of the App. */
	public const string TYPE_LIB_GUID = "F0F1F2F3-0000-4ecf-B448-202D44B7CF6C";
	/** INTERFACE_GUID - The GUID for the Interface/Class. */
	public const string INTERFACE_GUID = "F0F1F2F3-000A-4ecf-B448-202D44B7CF6C";
	/** IMPLEMENTATION_GUID - The GUID to Provider. */
	public const string IMPLEMENTATION_GUID = "F0F1F2F3-000B-4ecf-B448-202D44B7CF6C";
	/** PROGRAM_ID – The registry entries for this COM App. */
	public const string PROGRAM_ID = "ElmeVioMain";
	/** Version. */
	private const string DATE = "20071007";
	public const string VERSION = "cur12opt13_" + DATE + "_dotnet";
}
}
