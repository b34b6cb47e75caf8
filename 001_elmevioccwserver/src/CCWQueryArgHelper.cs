/*
 * Checks whether a string value fits a named query argument type. isTypeCorrect picks a checker by
 * the exact, case-sensitive type name: "string" and "error" accept any value, and an unknown type
 * name throws. Dates and times are checked in two steps: the text must first match a fixed digit
 * mask, and is then padded to the full "yyyy-mm-dd hh:mm:ss.fff" form so that the range check can
 * read each field at fixed offsets.
 */
using System;
using System.Runtime.InteropServices;
namespace elmevio.ccw.server
{
[ComVisible(false)]
internal class CCWQueryArgHelper	{

	public static bool isTypeCorrect(string value, string type) {
		if (type.Equals("boolean")) return checkBoolean(value);
		if (type.Equals("decimal")) return checkDouble(value);
		if (type.Equals("integer")) return checkInteger(value);
		if (type.Equals("string")) return true;
		if (type.Equals("datetime")) return checkDatetime(value);
		if (type.Equals("error")) return true;

		throw new Exception("Match error: value=" + value + " type=" + type);
	}

	private static bool checkBoolean(string value) {
		return value.Equals("true") || value.Equals("TRUE") || value.Equals("false") || value.Equals("FALSE");
	}

	/// <summary>
	/// Accepts an optional leading minus, then digits with at most one dot; "-" alone and "" fail.
	/// </summary>
	private static bool checkDouble(string value) {
		int i = 0;
		int n = value.Length;
		if (n == 0) return false;

		if (value[0] == '-') {
			i++;
		}
		if (i >= n) return false;

		char c = '.';
		bool was_dot = false;

		for (; i < n; i++) {
			c = value[i];
			if (c == '.') {
				if (was_dot) return false; //"Dot already occurred"
				was_dot = true;
			} else if (!char.IsDigit(c)) {
				return false;
			}
		}

		// c holds the last character read, so "12." fails here while ".5" and "-.5" pass.
		if (c == '.') return false; //"Dot at end not allowed"

		return true;
	}

	private static bool checkInteger(string value) {
		int i = 0;
		int n = value.Length;
		if (n == 0) return false;

		if (value[0] == '-') {
			i++;
		}
		if (i >= n) return false;

		for (; i < n; i++) {
			if (! char.IsDigit(value[i])) return false;
		}

		return true;
	}

	/// <summary>
	/// Masks are tried in order, and a match is padded before the range check; e.g. "2020-02-29
	/// 10:00:00.5" matches the one-fraction-digit mask and becomes "...00.500". Time-only values
	/// get the date 1900-01-01.
	/// </summary>
	private static bool checkDatetime(string v) {
		//yyyy-mm-dd hh::mm::ss.fff
		if (checkDatetimeMask(v, "????-??-??")
			&& checkDatetimeValue(v + " 00:00:00.000")) return true;

		if (checkDatetimeMask(v, "????-??-?? ??:??:??")
			&& checkDatetimeValue(v + ".000")) return true;

		if (checkDatetimeMask(v, "????-??-?? ??:??:??.?")
			&& checkDatetimeValue(v + "00")) return true;

		if (checkDatetimeMask(v, "????-??-?? ??:??:??.??")
			&& checkDatetimeValue(v + "0")) return true;

		if (checkDatetimeMask(v, "????-??-?? ??:??:??.???")
			&& checkDatetimeValue(v)) return true;

		if (checkDatetimeMask(v, "??:??:??")
			&& checkDatetimeValue("1900-01-01 " + v + ".000")) return true;

		if (checkDatetimeMask(v, "??:??:??.???")
			&& checkDatetimeValue("1900-01-01 " + v)) return true;

		return false;
	}

	private static bool checkDatetimeMask(string value, string mask) {

		int n = mask.Length;
		if (value.Length != n) return false;
		for (int i=0; i<n; i++) {
			char a = value[i];
			char b = mask[i];
			if (b == '?') {
				if (a < '0' || a > '9') return false;
			} else {
				if (a != b) return false;
			}
		}
		return true;
	}

	/// <summary>
	/// The mask has already ensured digits at every position read here, so parseInt never yields
	/// -1. Fraction digits are not range-checked.
	/// </summary>
	private static bool checkDatetimeValue(string value) {
		//yyyy-mm-dd hh::mm::ss.fff
		// 0123456789 01234567
		// 1111111111 22222222
		int year	= parseInt(value.Substring( 0, 4));
		int month	= parseInt(value.Substring( 5, 2));
		int day		= parseInt(value.Substring( 8, 2));
		int hour	= parseInt(value.Substring(11, 2));
		int min		= parseInt(value.Substring(14, 2));
		int sec		= parseInt(value.Substring(17, 2));
		if (month < 1 || month > 12) return false;
		if (day < 1 || day > 31) return false;
		// Long months are 1, 3, 5, 7 (odd, below 8) and 8, 10, 12 (even, from 8); e.g.
		// "2021-04-31" fails.
		if (!isLongMonth(month) && day == 31) return false;
		if (month == 2) {
			if (day > 29) return false;
			// Gregorian rule: 2000 is a leap year, 1900 is not, so "1900-02-29" fails.
			if (!isLeapYear(year) && day == 29) return false;
		}
		if (hour > 23) return false;
		if (min > 59) return false;
		if (sec > 59) return false;

		return true;
	}

	private static int parseInt(string str) {
		int retValue = -1;
		bool ok = Int32.TryParse(str, out retValue);
		if (ok) return retValue;
		return -1;
	}

	private static bool isLongMonth(int month) {
		return (month < 8) ? (month % 2 == 1) : (month % 2 == 0);
	}

	private static bool isLeapYear(int year) {
		return (year % 4 == 0) && (year % 100 != 0 || year % 400 == 0);
	}
}
}
