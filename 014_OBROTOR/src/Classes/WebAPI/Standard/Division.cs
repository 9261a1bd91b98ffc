/*
 * Carries one division record as plain data: each public property reads and writes its own private
 * field with no checks or conversion, so the object returns exactly what a caller last assigned.
 */
namespace OBROTOR.Classes.WebAPI.Standard
{
	public class Division
	{
		private int _lngenmRowState;
		private int _lngenmRowSyncState;
		private int _lngPKDivision;
		private int _lngWFKCompany;
		private int _lngWPKDivision;
		private string _strDivisionGLCode;
		private string _strDivisionName;
		private string _strShortCode;
		/// <summary>
		/// Nothing here assigns starting values, so an unset int field reads as 0 and an unset
		/// string field reads as null.
		/// </summary>
		public int lngenmRowState
		{
			get => _lngenmRowState;
			set => _lngenmRowState = value;
		}

		public int lngenmRowSyncState
		{
			get => _lngenmRowSyncState;
			set => _lngenmRowSyncState = value;
		}

		public int lngPKDivision { get => _lngPKDivision; set => _lngPKDivision = value; }
		public int lngWFKCompany { get => _lngWFKCompany; set => _lngWFKCompany = value; }
		public int lngWPKDivision { get => _lngWPKDivision; set => _lngWPKDivision = value; }
		public string strDivisionGLCode { get => _strDivisionGLCode; set => _strDivisionGLCode = value; }
		public string strDivisionName { get => _strDivisionName; set => _strDivisionName = value; }
		public string strShortCode { get => _strShortCode; set => _strShortCode = value; }
	}
}
