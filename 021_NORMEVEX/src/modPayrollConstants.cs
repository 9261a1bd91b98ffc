namespace NORMEVEX
{
    /// <summary>
    /// The variant numbers of GalneRen.Payroll.Enums.VariantType under their older names.
    /// </summary>
    public static class modPayrollConstants
    {
        public enum egQP3VariantTypes
        {
            eQP3TALMEVIK = (int)GalneRen.Payroll.Enums.VariantType.TALMEVIK,
            eQP3Galralia = (int)GalneRen.Payroll.Enums.VariantType.Galralia
        }
    }
}
