/*
 * Nested enumerations numbered from 1; enmSQLOperation tells the parameter builder whether to
 * prepare an insert or an update.
 */
namespace DORVAVO
{
	public class clsEnum
	{
		public enum enmDivisionKeyFieldsOrder
		{
			PrimaryKey = 1,
			DivisionName = 2
		}

		public enum enmUserKeyFieldsOrder
		{
			PrimaryKey = 1,
			UserName = 2,
			DisplayName = 3
		}

		public enum enmCompanyKeyFieldsOrder
		{
			PrimaryKey = 1,
			CompanyName = 2,
			ClientNumber = 3
		}

		public enum enmSQLOperation
		{
			Insert = 1,
			Update = 2
		}
	}
}
