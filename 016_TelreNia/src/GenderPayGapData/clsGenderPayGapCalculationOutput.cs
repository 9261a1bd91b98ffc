/*
 * Holds the figures of one gender pay gap result as eighteen independent decimal properties, each
 * a plain get/set over its own private backing field. Nothing is computed or checked here: the
 * code that fills the object decides every value, and any property left unset reads as 0m, the
 * default for decimal.
 */
namespace TelreNia.GenderPayGapData
{
    public class clsGenderPayGapCalculationOutput
    {
        private decimal _MeanGenderPayGapForHourlyPay;
        /// <summary>
        /// The gap is stored apart from the two mean rates beside it, and setting either rate does
        /// not update it. A caller that changes MeanHourlyPayRateForMen or
        /// MeanHourlyPayRateForWomen must also set this value to keep the three consistent.
        /// </summary>
        public decimal MeanGenderPayGapForHourlyPay
        {
            get { return _MeanGenderPayGapForHourlyPay; }
            set { _MeanGenderPayGapForHourlyPay = value; }
        }
        private decimal _MeanHourlyPayRateForMen;
        public decimal MeanHourlyPayRateForMen
        {
            get { return _MeanHourlyPayRateForMen; }
            set { _MeanHourlyPayRateForMen = value; }
        }
        private decimal _MeanHourlyPayRateForWomen;
        public decimal MeanHourlyPayRateForWomen
        {
            get { return _MeanHourlyPayRateForWomen; }
            set { _MeanHourlyPayRateForWomen = value; }
        }
        private decimal _MedianGenderPayGapForHourlyPay;
        /// <summary>
        /// As with the mean gap, this value is independent of the two median rates below, and no
        /// setter recalculates it from them.
        /// </summary>
        public decimal MedianGenderPayGapForHourlyPay
        {
            get { return _MedianGenderPayGapForHourlyPay; }
            set { _MedianGenderPayGapForHourlyPay = value; }
        }
        private decimal _MedianHourlyPayRateForMen;
        public decimal MedianHourlyPayRateForMen
        {
            get { return _MedianHourlyPayRateForMen; }
            set { _MedianHourlyPayRateForMen = value; }
        }

        private decimal _MedianHourlyPayRateForWomen;
        public decimal MedianHourlyPayRateForWomen
        {
            get { return _MedianHourlyPayRateForWomen; }
            set { _MedianHourlyPayRateForWomen = value; }
        }

        /// <summary>
        /// The setters accept any decimal, so the scale of these proportions is whatever the
        /// filling code uses. Nothing here limits them to a range.
        /// </summary>
        private decimal _ProportionOfMenReceivingBonusPayments;
        public decimal ProportionOfMenReceivingBonusPayments
        {
            get { return _ProportionOfMenReceivingBonusPayments; }
            set { _ProportionOfMenReceivingBonusPayments = value; }
        }

        private decimal _ProportionOfWomenReceivingBonusPayments;
        public decimal ProportionOfWomenReceivingBonusPayments
        {
            get { return _ProportionOfWomenReceivingBonusPayments; }
            set { _ProportionOfWomenReceivingBonusPayments = value; }
        }
        /// <summary>
        /// The bonus gaps are separate from the bonus proportions above and from the hourly
        /// figures. None of them is derived from another inside this class.
        /// </summary>
        private decimal _MeanBonusPayGenderPayGap;
        public decimal MeanBonusPayGenderPayGap
        {
            get { return _MeanBonusPayGenderPayGap; }
            set { _MeanBonusPayGenderPayGap = value; }
        }
        private decimal _MedianBonusPayGenderPayGap;
        public decimal MedianBonusPayGenderPayGap
        {
            get { return _MedianBonusPayGenderPayGap; }
            set { _MedianBonusPayGenderPayGap = value; }
        }
        /// <summary>
        /// Eight quartile properties follow, one male share and one female share for each of
        /// quartiles 1 to 4. The class does not check that a pair adds up to anything:
        /// Quartile1MalePercentage 60 with Quartile1FemalePercentage 30 is stored as given.
        /// </summary>
        private decimal _Quartile1MalePercentage;
        public decimal Quartile1MalePercentage
        {
            get { return _Quartile1MalePercentage; }
            set { _Quartile1MalePercentage = value; }
        }
        private decimal _Quartile1FemalePercentage;
        public decimal Quartile1FemalePercentage
        {
            get { return _Quartile1FemalePercentage; }
            set { _Quartile1FemalePercentage = value; }
        }
        private decimal _Quartile2MalePercentage;
        public decimal Quartile2MalePercentage
        {
            get { return _Quartile2MalePercentage; }
            set { _Quartile2MalePercentage = value; }
        }
        private decimal _Quartile2FemalePercentage;
        public decimal Quartile2FemalePercentage
        {
            get { return _Quartile2FemalePercentage; }
            set { _Quartile2FemalePercentage = value; }
        }
        private decimal _Quartile3MalePercentage;
        public decimal Quartile3MalePercentage
        {
            get { return _Quartile3MalePercentage; }
            set { _Quartile3MalePercentage = value; }
        }
        private decimal _Quartile3FemalePercentage;
        public decimal Quartile3FemalePercentage
        {
            get { return _Quartile3FemalePercentage; }
            set { _Quartile3FemalePercentage = value; }
        }
        private decimal _Quartile4MalePercentage;
        public decimal Quartile4MalePercentage 
        {
            get { return _Quartile4MalePercentage; }
            set { _Quartile4MalePercentage = value;} 
        }
        private decimal _Quartile4FemalePercentage;
        public decimal Quartile4FemalePercentage
        {
            get { return _Quartile4FemalePercentage; }
            set { _Quartile4FemalePercentage = value; }
        }
    }

   



}
