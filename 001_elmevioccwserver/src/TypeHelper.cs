/*
 * Converts the wrapper types String, Long and Bool to plain values, mapping null to an empty
 * string or to -1, and maps -1 back to a null Bool.
 */
using elmevio.ccw.server.types;
using elmevio.ccw.server.types.helpers;

namespace elmevio.ccw.server
{
    [System.Runtime.InteropServices.ComVisible(false)]
    public class TypeHelper
    {
        /**
        null-> "";
        */
        public static string returnNonNullStr(String sOrNull)
        {
            return sOrNull==null ? "" : sOrNull.Val;
        }
        
        /**
        null -> -1
        */
        public static int returnNonNullInt(Long longOrNull)
        {
            // checked makes a value outside the int range, such as 3000000000, throw
            // OverflowException instead of wrapping.
            return longOrNull==null ? -1 : checked((int)longOrNull.Val);
        }
        
        /**
        null -> -1
        */
        public static int returnNonNullBool(Bool boolOrNull)
        {
            if(boolOrNull==null)return -1;
            return boolOrNull.Val ? 1 : 0;
        }
        
        /**
        -1L -> null
        0L -> false
        w.p.p. -> true
        */
        public static Bool getBoolValue(long l)
        {
            // For example 0 gives FALSE, while 1 or 7 give TRUE.
            if(l == -1)return null;
            if(l == 0)return Bool.FALSE;
            return Bool.TRUE;
        }
        
        /**
        boxing z long
        */
        public static Long getJLong(long l)
        {
            return new Long(l);
        }
    }
}
