/*
 * Fixes the phasing dates as static readonly values, parsed once when the type initialises.
 * Parsing is day first with the invariant culture, so machine settings cannot swap day and month,
 * and a malformed string would make type initialisation fail.
 */
using System;
using System.Globalization;

namespace GalneRen.Pensions.Constants {
	public class AEPhasingDates {
		public static readonly DateTime dtmDB_TRANSITIONAL_PERIOD_END = DateTime.ParseExact("30/09/2017", "dd/MM/yyyy", CultureInfo.InvariantCulture);
		public static readonly DateTime dtmPhase1Start = DateTime.ParseExact("01/04/2017", "dd/MM/yyyy", CultureInfo.InvariantCulture);
		public static readonly DateTime dtmPhase2Start = DateTime.ParseExact("06/04/2018", "dd/MM/yyyy", CultureInfo.InvariantCulture);
		public static readonly DateTime dtmPhase3Start = DateTime.ParseExact("06/04/2019", "dd/MM/yyyy", CultureInfo.InvariantCulture);
	}
}
