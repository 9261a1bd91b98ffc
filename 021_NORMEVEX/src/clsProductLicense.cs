namespace NORMEVEX
{
    /// <summary>
    /// Product variant numbers under their older names, as the client compares them with the
    /// current variant's type (GalneRen.Payroll.Enums.VariantType: TALMEVIK 0, Galralia 2; 1 is
    /// the other TALMEVIK product).
    /// </summary>
    public class clsProductLicense
    {
        public enum puProductVariantType
        {
            qpvOps = (int)GalneRen.Payroll.Enums.VariantType.TALMEVIK,
            qpvMRCPOps = 1,
            qpvGalralia = (int)GalneRen.Payroll.Enums.VariantType.Galralia
        }
    }
}
