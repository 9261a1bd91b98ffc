/*
 * Holds one week's SAP values for a pay record as plain properties; PayComplete keeps a list of
 * these beside its Pay, ready for JSON serialisation.
 */
using System;

namespace OBROTOR.Classes.WebAPI.Standard
{
    public class PaySAP
    {
        public bool  blnFirstSixWeeks {get;set;}
	public bool  blnSAPNotDue {get;set;}
	public decimal  decSAPAmount {get;set;}
	public DateTime  dtmSAPEndDate {get;set;}
	public DateTime  dtmSAPStartDate {get;set;}
	public int  lngBFKITDays {get;set;}
	public int  lngenmRowState {get;set;}
	public int  lngenmRowSyncState {get;set;}
	public int  lngFKPay {get;set;}
	public int  lngKITDays {get;set;}
	public int  lngWeekNo {get;set;}
	/// <summary>
	/// Declared long, unlike the int lngFKPay above.
	/// </summary>
	public long  lngWFKPay {get;set;}
	public long  lngWPKPaySAP {get;set;}
	public string  strSAPNotDueReason {get;set;}
    }
}
