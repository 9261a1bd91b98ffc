/*
 * Holds one fixed message text, Company Migrated., which ends with a full stop.
 */
namespace GalneRen.Payroll.Constants
{
    public class Migration
    {
        public const string strMigrationMessage = "Company Migrated.";
    }
}
