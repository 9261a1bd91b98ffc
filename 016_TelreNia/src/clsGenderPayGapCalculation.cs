using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using TelreNia.GenderPayGapData;
using GalneRen.Generic;
using GalneRen.Generic.Enums;

namespace TelreNia
{
    /// <summary>
    /// Static helpers that turn per-employee pay records into the gender pay gap figures and write
    /// them to CSV. Gender is matched by the exact, case-sensitive strings "M" and "F", so a record
    /// with any other value is left out of every gender-specific figure.
    /// </summary>
    public class clsGenderPayGapCalculation
    {
        #region Static Methods Section

        /// <summary>
        /// This method takes in a list of gender pay gap results and obtains the
        /// male employees that are deemed full pay relevant employees
        /// </summary>
        /// <param name="ls"></param>
        /// <returns></returns>
        public static List<clsGenderPayGapDataOutput> GetMaleFullPayRelevantEmployees(List<clsGenderPayGapDataOutput> ls)
        {
            if (ls == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            if (ls.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            List<clsGenderPayGapDataOutput> lsMaleFullPayRelevantEmployees = null;
         

            try
            {
                // Only full pay relevant men are kept here. This is the population used for the
                // hourly and bonus gap figures. It returns an empty list, not an exception, when
                // no record matches.
                lsMaleFullPayRelevantEmployees = ls.FindAll(o => o.Gender == "M" && o.FullPayRelevantEmployee == true).ToList();
               
            }//try
            catch (Exception ex)
            {
                throw;
            }//catch

            return lsMaleFullPayRelevantEmployees;
        }//GetMaleFullPayRelevantEmployees
         
        /// <summary>
        /// This method takes in a list of gender pay gap results and obtains the
        /// male employees
        /// 
        /// </summary>
        /// <param name="ls"></param>
        /// <returns></returns>
        public static List<clsGenderPayGapDataOutput> GetMaleRelevantEmployees(List<clsGenderPayGapDataOutput> ls)
        {
            if (ls == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            if (ls.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            List<clsGenderPayGapDataOutput> lsMaleRelevantEmployees = null;
         

            try
            {
                // All men are counted here, whether or not they are full pay relevant.
                lsMaleRelevantEmployees = ls.FindAll(o => o.Gender == "M").ToList();
               
            }//try
            catch (Exception ex)
            {
                throw;
            }//catch

            return lsMaleRelevantEmployees;
        }//GetMaleRelevantEmployees

        /// <summary>
        /// This method takes in a list of gender pay gap results and obtains the count of
        /// male employees that are deemed relevant
        /// 
        /// </summary>
        /// <param name="ls"></param>
        /// <returns></returns>
        public static int GetMaleRelevantEmployeesCount(List<clsGenderPayGapDataOutput> ls)
        {
            // Unlike most methods in this class, this one accepts an empty list and returns 0.
            if (ls == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            int numberOfMaleRelevantEmployees = 0;
         

            try
            {
                numberOfMaleRelevantEmployees = ls.Count(o => o.Gender == "M");
               
            }//try
            catch (Exception ex)
            {
                throw;
            }//catch

            return numberOfMaleRelevantEmployees;
        }//GetMaleRelevantEmployeesCount

        /// <summary>
        /// This method takes in a list of gender pay gap results and obtains the count of
        /// male employees that are deemed relevant and are receiving a bonus
        /// 
        /// </summary>
        /// <param name="ls"></param>
        /// <returns></returns>
        public static int GetMaleRelevantEmployeesReceivingABonusCount(List<clsGenderPayGapDataOutput> ls)
        {
            if (ls == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            int numberOfMaleRelevantEmployeesReceivingABonus = 0;
         

            try
            {
                // A bonus counts only when it is strictly greater than zero, so a zero or negative
                // total is treated as no bonus.
                numberOfMaleRelevantEmployeesReceivingABonus = ls.Count(o => o.Gender == "M" && o.TotalBonusInPeriod > 0);
             
            }//try
            catch (Exception ex)
            {
                throw;
            }//catch

            return numberOfMaleRelevantEmployeesReceivingABonus;
        }//GetMaleRelevantEmployeesReceivingABonusCount

        /// <summary>
        /// This method takes in a list of gender pay gap results and obtains the
        /// male employees that are deemed relevant and are receiving a bonus
        /// 
        /// </summary>
        /// <param name="ls"></param>
        /// <returns></returns>
        public static List<clsGenderPayGapDataOutput> GetMaleRelevantEmployeesReceivingABonus(List<clsGenderPayGapDataOutput> ls)
        {
            if (ls == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            if (ls.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            List<clsGenderPayGapDataOutput> lsMaleRelevantEmployeesReceivingABonus = null;
         

            try
            {
                lsMaleRelevantEmployeesReceivingABonus = ls.FindAll(o => o.Gender == "M" && o.TotalBonusInPeriod > 0).ToList();
              
            }//try
            catch (Exception ex)
            {
                throw;
            }//catch

            return lsMaleRelevantEmployeesReceivingABonus;
        }//GetMaleRelevantEmployeesReceivingABonus

        /// <summary>
        /// This method takes in a list of gender pay gap results and obtains the
        /// female employees that are deemed full pay relevant employees
        /// </summary>
        /// <param name="ls"></param>
        /// <returns></returns>
        public static List<clsGenderPayGapDataOutput> GetFemaleFullPayRelevantEmployees(List<clsGenderPayGapDataOutput> ls)
        {
            if (ls == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            if (ls.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            List<clsGenderPayGapDataOutput> lsFemaleFullPayRelevantEmployees = null;
          
            try
            {
                // This is the female counterpart of GetMaleFullPayRelevantEmployees and follows
                // the same filter rule.
                lsFemaleFullPayRelevantEmployees = ls.FindAll(o => o.Gender == "F" && o.FullPayRelevantEmployee == true).ToList();
               
            }//try
            catch (Exception ex)
            {
                throw;
            }//catch

            return lsFemaleFullPayRelevantEmployees;
        }//GetFemaleFullPayRelevantEmployees

        /// <summary>
        /// This method takes in a list of gender pay gap results and obtains the
        /// full pay relevant employees.
        /// 
        /// </summary>
        /// <param name="ls"></param>
        /// <returns></returns>
        public static List<clsGenderPayGapDataOutput> GetFullPayRelevantEmployees(List<clsGenderPayGapDataOutput> ls)
        {
            if (ls == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            if (ls.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            List<clsGenderPayGapDataOutput> lsFullPayRelevantEmployees = null;
          
            try
            {
                // This keeps both genders, including records whose Gender is neither "M" nor "F".
                // The quartile split is built from this list.
                lsFullPayRelevantEmployees = ls.FindAll(o => o.FullPayRelevantEmployee == true).ToList();
                
            }//try
            catch (Exception ex)
            {
                throw;
            }//catch

            return lsFullPayRelevantEmployees;
        }//GetFullPayRelevantEmployees

        /// <summary>
        /// This method takes in a list of gender pay gap results and obtains the
        /// female employees
        /// 
        /// </summary>
        /// <param name="ls"></param>
        /// <returns></returns>
        public static List<clsGenderPayGapDataOutput> GetFemaleRelevantEmployees(List<clsGenderPayGapDataOutput> ls)
        {
            if (ls == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            if (ls.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            List<clsGenderPayGapDataOutput> lsFemaleRelevantEmployees = null;
          
            try
            {
                lsFemaleRelevantEmployees = ls.FindAll(o => o.Gender == "F").ToList();
               
            }//try
            catch (Exception ex)
            {
                throw;
            }//catch

            return lsFemaleRelevantEmployees;
        }//GetFemaleRelevantEmployees

        /// <summary>
        /// This method takes in a list of gender pay gap results and obtains the
        /// female employees that have received a bonus
        /// 
        /// </summary>
        /// <param name="ls"></param>
        /// <returns></returns>
        public static List<clsGenderPayGapDataOutput> GetFemaleRelevantEmployeesReceivingABonus(List<clsGenderPayGapDataOutput> ls)
        {
            if (ls == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            if (ls.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            List<clsGenderPayGapDataOutput> lsFemaleRelevantEmployeesReceivingABonus = null;
          
            try
            {
                lsFemaleRelevantEmployeesReceivingABonus = ls.FindAll(o => o.Gender == "F" && o.TotalBonusInPeriod > 0).ToList();
               
            }//try
            catch (Exception ex)
            {
                throw;
            }//catch

            return lsFemaleRelevantEmployeesReceivingABonus;
        }//GetFemaleRelevantEmployeesReceivingABonus

        /// <summary>
        /// This method takes in a list of gender pay gap results and obtains the count of
        /// female employees that are deemed relevant
        /// 
        /// </summary>
        /// <param name="ls"></param>
        /// <returns></returns>
        public static int GetFemaleRelevantEmployeesCount(List<clsGenderPayGapDataOutput> ls)
        {
            if (ls == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            if (ls.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            int numberOfFemaleRelevantEmployees = 0;
          
            try
            {
                numberOfFemaleRelevantEmployees = ls.Count(o => o.Gender == "F");
               
            }//try
            catch (Exception ex)
            {
                throw;
            }//catch

            return numberOfFemaleRelevantEmployees;
        }//GetFemaleRelevantEmployeesCount

        /// <summary>
        /// This method takes in a list of gender pay gap results and obtains the count of
        /// female employees that have received a bonus
        /// </summary>
        /// <param name="ls"></param>
        /// <returns></returns>
        public static int GetFemaleRelevantEmployeesReceivingABonusCount(List<clsGenderPayGapDataOutput> ls)
        {
            if (ls == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            if (ls.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            int numberOfFemaleRelevantEmployeesReceivingABonus = 0;
           
            try
            {
                numberOfFemaleRelevantEmployeesReceivingABonus = ls.Count(o => o.Gender == "F" && o.TotalBonusInPeriod > 0);
              
            }//try
            catch (Exception ex)
            {
                throw;
            }//catch

            return numberOfFemaleRelevantEmployeesReceivingABonus;
        }//GetFemaleRelevantEmployeesReceivingABonusCount

        /// <summary>
        /// This method takes in a list of gender pay gap results and obtains the 
        /// mean hourly pay of all employees in that list
        /// </summary>
        /// <param name="ls"></param>
        /// <returns></returns>
        public static decimal GetMeanHourlyPay(List<clsGenderPayGapDataOutput> ls)
        {
            if (ls == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            if (ls.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            decimal totalHourlyRate = 0;
            decimal meanHourlyRate = 0;
            int numberOfIndividuals = 0;

           
            try
            {
                // The caller must pass a non-empty list, because the empty-list check above throws
                // first. The numberOfIndividuals > 0 guard is therefore always true.
                totalHourlyRate = ls.Sum(o => o.HourlyRate);
                numberOfIndividuals = ls.Count;

                if (numberOfIndividuals > 0)
                {
                    meanHourlyRate = totalHourlyRate / numberOfIndividuals;
                    // The result is rounded to 2 decimal places, using banker's rounding by
                    // default. For example, 3 rates of 10, 11 and 12.005 give a total of 33.005
                    // and a mean of 11.00166…, which rounds to 11.00.
                    meanHourlyRate = System.Math.Round(meanHourlyRate, 2);
                }

            }//try
            catch (Exception ex)
            {
                throw;
            }//catch

            return meanHourlyRate;
        }//GetMeanHourlyPay

        /// <summary>
        /// This method takes in a list of gender pay gap results and obtains the 
        /// mean bonus pay of all employees in that list
        /// </summary>
        /// <param name="ls"></param>
        /// <returns></returns>
        public static decimal GetMeanBonusPay(List<clsGenderPayGapDataOutput> ls)
        {
            if (ls == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            if (ls.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            decimal totalBonusPay = 0;
            decimal meanBonusPay = 0;
            int numberOfIndividuals = 0;

          
            try
            {
                // Employees with no bonus are included in the count, so their zeros lower the
                // mean. For example, bonuses of 0, 0 and 300 give a mean of 100.00.
                totalBonusPay = ls.Sum(o => o.TotalBonusInPeriod);
                numberOfIndividuals = ls.Count;

                if (numberOfIndividuals > 0)
                {
                    meanBonusPay = totalBonusPay / numberOfIndividuals;
                    meanBonusPay = System.Math.Round(meanBonusPay, 2);
                }
            }//try
            catch (Exception ex)
            {
                throw;
            }//catch

            return meanBonusPay;
        }//GetMeanBonusPay

        /// <summary>
        /// This method takes in a list of gender pay gap results and obtains the 
        /// median hourly pay of all employees in that list
        /// </summary>
        /// <param name="ls"></param>
        /// <returns></returns>
        public static decimal GetMedianHourlyPay(List<clsGenderPayGapDataOutput> ls)
        {
            if (ls == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            if (ls.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            List<clsGenderPayGapDataOutput> lsSorted = null;
            int numberOfElements = 0;
            int halfNumberOfElements = 0;
            decimal hourlyRate1 = 0;
            decimal hourlyRate2 = 0;
            decimal median = 0;
         
            try
            {
                //sort list in ascending order of hourly rate
                lsSorted = ls.OrderBy(o => o.HourlyRate).ToList();

                //get the total number of elements in the collection
                numberOfElements = lsSorted.Count;

                //find the median value
                halfNumberOfElements = numberOfElements / 2;

                //get median values
                if (numberOfElements % 2 == 0)
                {
                    //e.g. 20/2 - 1 = 10 - 1 = 9 (because of zero indexing that means the 10th element in the collection
                    hourlyRate1 = Convert.ToDecimal(lsSorted.ElementAt(halfNumberOfElements - 1).HourlyRate);

                    //this gives the 11th element in the collection
                    hourlyRate2 = Convert.ToDecimal(lsSorted.ElementAt(halfNumberOfElements).HourlyRate);
                    median = Convert.ToDecimal((hourlyRate1 + hourlyRate2) / 2);
                }//if
                else
                {
                    // For an odd count, integer division lands on the middle index. For example, 5
                    // elements give 5 / 2 = 2, which is the third element.
                    median = Convert.ToDecimal(lsSorted.ElementAt(halfNumberOfElements).HourlyRate);
                }//else
                median = System.Math.Round(median, 2);
            }//try
            catch (Exception ex)
            {
                throw;
            }//catch

            return median;
        }//GetMedianHourlyPay

        /// <summary>
        /// This method takes in a list of gender pay gap results and obtains the 
        /// median bonus pay of all employees in that list
        /// </summary>
        /// <param name="ls"></param>
        /// <returns></returns>
        public static decimal GetMedianBonusPay(List<clsGenderPayGapDataOutput> ls)
        {
            if (ls == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            if (ls.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            List<clsGenderPayGapDataOutput> lsSorted = null;
            int numberOfElements = 0;
            int halfNumberOfElements = 0;
            decimal bonusPay1 = 0;
            decimal bonusPay2 = 0;
            decimal median = 0;
            
            try
            {
                //sort list in ascending order of bonus pay
                lsSorted = ls.OrderBy(o => o.TotalBonusInPeriod).ToList();

                //get the total number of elements in the collection
                numberOfElements = lsSorted.Count;

                //find the median value
                halfNumberOfElements = numberOfElements / 2;

                //get median values
                if (numberOfElements % 2 == 0)
                {
                    //e.g. 20/2 - 1 = 10 - 1 = 9 (because of zero indexing that means the 10th element in the collection
                    bonusPay1 = Convert.ToDecimal(lsSorted.ElementAt(halfNumberOfElements - 1).TotalBonusInPeriod);

                    //this gives the 11th element in the collection
                    bonusPay2 = Convert.ToDecimal(lsSorted.ElementAt(halfNumberOfElements).TotalBonusInPeriod);
                    median = Convert.ToDecimal((bonusPay1 + bonusPay2) / 2);
                }//if
                else
                {
                    median = Convert.ToDecimal(lsSorted.ElementAt(halfNumberOfElements).TotalBonusInPeriod);
                }//else
                median = System.Math.Round(median, 2);
            }//try
            catch (Exception ex)
            {
                throw;
            }//catch

            return median;
        }//GetMedianBonusPay
                
        /// <summary>
        /// Method to get the Mean Gender Pay Gap Data for Hourly Pay
        /// </summary>
        /// <param name="ls"></param>
        /// <returns></returns>
        public static decimal GetMeanGenderPayGapForHourlyPay(List<clsGenderPayGapDataOutput> ls)
        {
            if (ls == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            if (ls.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            decimal meanHourlyPayForMen = 0;
            decimal meanHourlyPayForWomen = 0;
            decimal difference = 0;
            decimal meanGenderPayGapForHourlyPay = 0;
          
            try
            {
                //First, get a list of men and a list of women to calculate their mean hourly rates separately
                List<clsGenderPayGapDataOutput> lsMen =
               clsGenderPayGapCalculation.GetMaleFullPayRelevantEmployees(ls);
                meanHourlyPayForMen = clsGenderPayGapCalculation.GetMeanHourlyPay(lsMen);

                List<clsGenderPayGapDataOutput> lsWomen =
                clsGenderPayGapCalculation.GetFemaleFullPayRelevantEmployees(ls);
                meanHourlyPayForWomen = clsGenderPayGapCalculation.GetMeanHourlyPay(lsWomen);

                //now need to do the calculation
                difference = meanHourlyPayForMen - meanHourlyPayForWomen;

                // If the men's mean is zero, the division is skipped and the gap stays 0.
                if (meanHourlyPayForMen > 0)
                {
                    // The gap is expressed as a percentage of the men's figure. For example, men
                    // 20.00 and women 18.00 give (2 / 20) * 100 = 10.00. A negative value means
                    // women's pay is higher.
                    meanGenderPayGapForHourlyPay = (difference / meanHourlyPayForMen) * 100;
                    meanGenderPayGapForHourlyPay = System.Math.Round(meanGenderPayGapForHourlyPay, 2);
                }
            }//try
            catch (Exception ex)
            {
                throw;
            }//catch

            return meanGenderPayGapForHourlyPay;
        }//GetMeanGenderPayGapForHourlyPay

        /// <summary>
        /// Method to get the Median Gender Pay Gap Data for Hourly Pay
        /// </summary>
        /// <param name="ls"></param>
        /// <returns></returns>
        public static decimal GetMedianGenderPayGapForHourlyPay(List<clsGenderPayGapDataOutput> ls)
        {
            if (ls == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            if (ls.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }
           
            decimal medianHourlyPayForMen = 0;
            decimal medianHourlyPayForWomen = 0;
            decimal difference = 0;
            decimal medianGenderPayGapForHourlyPay = 0;
         
            try
            {
                //First, get a list of men and a list of women to calculate their median hourly rates separately
                List<clsGenderPayGapDataOutput> lsMen =
               clsGenderPayGapCalculation.GetMaleFullPayRelevantEmployees(ls);
                medianHourlyPayForMen = clsGenderPayGapCalculation.GetMedianHourlyPay(lsMen);

                List<clsGenderPayGapDataOutput> lsWomen =
                clsGenderPayGapCalculation.GetFemaleFullPayRelevantEmployees(ls);
                medianHourlyPayForWomen = clsGenderPayGapCalculation.GetMedianHourlyPay(lsWomen);

                //now need to do the calculation
                difference = medianHourlyPayForMen - medianHourlyPayForWomen;

                if (medianHourlyPayForMen > 0)
                {
                    // For example, a male median of 12.50 and a female median of 10.00 give (2.50
                    // / 12.50) * 100 = 20.00.
                    medianGenderPayGapForHourlyPay = (difference / medianHourlyPayForMen) * 100;
                    medianGenderPayGapForHourlyPay = System.Math.Round(medianGenderPayGapForHourlyPay, 2);
                }
            }//try
            catch (Exception ex)
            {
                throw;
            }//catch

            return medianGenderPayGapForHourlyPay;
        }//GetMedianGenderPayGapForHourlyPay

        /// <summary>
        /// Method to get the Median Gender Pay Gap Data for Bonus Pay
        /// </summary>
        /// <param name="ls"></param>
        /// <returns></returns>
        public static decimal GetMedianGenderPayGapForBonusPay(List<clsGenderPayGapDataOutput> ls)
        {

            if (ls == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            if (ls.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            decimal medianBonusPayForMen = 0;
            decimal medianBonusPayForWomen = 0;
            decimal difference = 0;
            decimal medianGenderPayGapForBonusPay = 0;

           
            try
            {
                //First, get a list of men and a list of women to calculate their median bonus pay separately
                List<clsGenderPayGapDataOutput> lsMen =
               clsGenderPayGapCalculation.GetMaleFullPayRelevantEmployees(ls);
                medianBonusPayForMen = clsGenderPayGapCalculation.GetMedianBonusPay(lsMen);

                List<clsGenderPayGapDataOutput> lsWomen =
                clsGenderPayGapCalculation.GetFemaleFullPayRelevantEmployees(ls);
                medianBonusPayForWomen = clsGenderPayGapCalculation.GetMedianBonusPay(lsWomen);

                //now need to do the calculation
                difference = medianBonusPayForMen - medianBonusPayForWomen;

                if (medianBonusPayForMen > 0)
                {
                    medianGenderPayGapForBonusPay = (difference / medianBonusPayForMen) * 100;
                    medianGenderPayGapForBonusPay = System.Math.Round(medianGenderPayGapForBonusPay, 2);
                }
            }//try
            catch (Exception ex)
            {
                throw;
            }//catch

            return medianGenderPayGapForBonusPay;
        }//GetMedianGenderPayGapForBonusPay

        /// <summary>
        /// This method takes in a list of gender pay gap results and obtains the 
        /// proportion of male employees receiving a bonus (Based on the total number of male employees receiving 
        /// a bonus divided by all male employees)
        /// </summary>
        /// <param name="ls"></param>
        /// <returns></returns>
        public static decimal GetProportionOfMalesWhoReceivedABonus(List<clsGenderPayGapDataOutput> ls)
        {
            if (ls == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            if (ls.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            decimal proportionOfMalesWhoReceivedABonus = 0;
            int maleEmployeesReceivingBonusCount = 0;
            int maleEmployeesCount = 0;
          
            try
            {
                // The proportion uses all relevant men, not only full pay relevant ones, unlike
                // the pay gap figures.
                maleEmployeesReceivingBonusCount = GetMaleRelevantEmployeesReceivingABonusCount(ls);
                maleEmployeesCount = GetMaleRelevantEmployeeCount(ls);

                if (maleEmployeesCount > 0)
                {
                    // Both counts are cast to decimal before dividing. Otherwise integer division
                    // would give 0 for any proportion below 1. For example, 3 out of 8 gives
                    // 37.50.
                    proportionOfMalesWhoReceivedABonus = ((decimal)maleEmployeesReceivingBonusCount / (decimal)maleEmployeesCount) * 100;
                    proportionOfMalesWhoReceivedABonus = System.Math.Round(proportionOfMalesWhoReceivedABonus, 2);
                }
            }//try
            catch (Exception ex)
            {
                throw;
            }//catch

            return proportionOfMalesWhoReceivedABonus;
        }//GetProportionOfMalesWhoReceivedABonus

        /// <summary>
        /// This method takes in a list of gender pay gap results and obtains the count of
        /// male employees that are deemed relevant
        /// 
        /// </summary>
        /// <param name="ls"></param>
        /// <returns></returns>
        public static int GetMaleRelevantEmployeeCount(List<clsGenderPayGapDataOutput> ls)
        {
            if (ls == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            if (ls.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            int maleRelevantEmployeeCount = 0;

           
            try
            {
                maleRelevantEmployeeCount = ls.Count(o => o.Gender == "M");
               
            }//try
            catch (Exception ex)
            {
                throw;
            }//catch

            return maleRelevantEmployeeCount;
        }//GetMaleRelevantEmployeeCount

        /// <summary>
        /// This method takes in a list of gender pay gap results and obtains the 
        /// proportion of female employees receiving a bonus (Based on the total number of female employees receiving 
        /// a bonus divided by all female employees)
        /// </summary>
        /// <param name="ls"></param>
        /// <returns></returns>
        public static decimal GetProportionOfFemalesWhoReceivedABonus(List<clsGenderPayGapDataOutput> ls)
        {
            if (ls == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            if (ls.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            int femaleEmployeesReceivingBonusCount = 0;
            int femaleEmployeesCount = 0;
            decimal proportionOfFemalesWhoReceivedABonus = 0;
          
            try
            {
                femaleEmployeesReceivingBonusCount = GetFemaleRelevantEmployeesReceivingABonusCount(ls);
                femaleEmployeesCount = GetFemaleRelevantEmployeesCount(ls);

                if (femaleEmployeesCount > 0)
                {
                    // For example, 2 women with a bonus out of 7 gives 28.571…, which rounds to
                    // 28.57.
                    proportionOfFemalesWhoReceivedABonus = ((decimal)femaleEmployeesReceivingBonusCount / (decimal)femaleEmployeesCount) * 100;
                    proportionOfFemalesWhoReceivedABonus = System.Math.Round(proportionOfFemalesWhoReceivedABonus, 2);
                }
            }//try
            catch (Exception ex)
            {
                throw;
            }//catch

            return proportionOfFemalesWhoReceivedABonus;
        }//GetProportionOfFemalesWhoReceivedABonus

        /// <summary>
        /// This method takes in a list of gender pay gap results and obtains the 
        /// mean gender pay gap for bonus pay (based on full pay relevant employees in that list)
        /// </summary>
        /// <param name="ls"></param>
        /// <returns></returns>
        public static decimal GetMeanGenderPayGapForBonusPay(List<clsGenderPayGapDataOutput> ls)
        {
            if (ls == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            if (ls.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            decimal meanBonusPayForMen = 0;
            decimal meanBonusPayForWomen = 0;
            decimal difference = 0;
            decimal meanGenderPayGapForBonusPay = 0;

          
            try
            {
                //First, get a list of men and a list of women to calculate their mean bonus pay separately
                List<clsGenderPayGapDataOutput> lsMen =
               clsGenderPayGapCalculation.GetMaleFullPayRelevantEmployees(ls);
                meanBonusPayForMen = clsGenderPayGapCalculation.GetMeanBonusPay(lsMen);

                List<clsGenderPayGapDataOutput> lsWomen =
                clsGenderPayGapCalculation.GetFemaleFullPayRelevantEmployees(ls);
                meanBonusPayForWomen = clsGenderPayGapCalculation.GetMeanBonusPay(lsWomen);

                //now need to do the calculation
                difference = meanBonusPayForMen - meanBonusPayForWomen;

                if (meanBonusPayForMen > 0)
                {
                    // For example, a men's mean bonus of 400 and a women's mean bonus of 300 give
                    // (100 / 400) * 100 = 25.00.
                    meanGenderPayGapForBonusPay = (difference / meanBonusPayForMen) * 100;
                    meanGenderPayGapForBonusPay = System.Math.Round(meanGenderPayGapForBonusPay, 2);
                }//if
            }//try
            catch (Exception ex)
            {
                throw;
            }//catch

            return meanGenderPayGapForBonusPay;
        }//GetMeanGenderPayGapForBonusPay

        /// <summary>
        /// This method takes in a list of gender pay gap results and obtains the 
        /// number of elements that need to be in each quartile
        /// </summary>
        /// <param name="ls"></param>
        /// <returns></returns>
        public static List<int> GetNumberOfElementsPerQuartile(List<clsGenderPayGapDataOutput> ls)
        {
            if (ls == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            if (ls.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            int q1ElementCount = 0;
            int q2ElementCount = 0;
            int q3ElementCount = 0;
            int q4ElementCount = 0;
            List<int> numberOfElementsPerQuartile = new List<int>();
            int totalElementsCount = 0;
            int modulo = 0;
            int evenSplit = 0;

            try
            {
                //get total elements count from original list
                totalElementsCount = ls.Count;

                //e.g. 22 / 4 = 5 remainder 2
                evenSplit = totalElementsCount / 4;
                // The remainder is 0 to 3 and decides which quartiles take one extra element. The
                // four counts always add up to totalElementsCount.
                modulo = totalElementsCount % 4;

                //now assign probable values of q1, q2, q3 and q4
                q1ElementCount = evenSplit;
                q2ElementCount = evenSplit;
                q3ElementCount = evenSplit;
                q4ElementCount = evenSplit;

                switch (modulo)
                {
                    // For a remainder of 1, the lowest quartile takes the extra element. For
                    // example, 9 elements are split 3, 2, 2, 2.
                    case 1:
                        q1ElementCount = evenSplit + 1;
                        q2ElementCount = evenSplit;
                        q3ElementCount = evenSplit;
                        q4ElementCount = evenSplit;
                        break;
                    // For a remainder of 2, quartiles 1 and 3 each take one extra element. For
                    // example, 22 elements are split 6, 5, 6, 5.
                    case 2:
                        q1ElementCount = evenSplit + 1;
                        q2ElementCount = evenSplit;
                        q3ElementCount = evenSplit + 1;
                        q4ElementCount = evenSplit;
                        break;
                    // For a remainder of 3, only the top quartile stays at the even split. For
                    // example, 7 elements are split 2, 2, 2, 1.
                    case 3:
                        q1ElementCount = evenSplit + 1;
                        q2ElementCount = evenSplit + 1;
                        q3ElementCount = evenSplit + 1;
                        q4ElementCount = evenSplit;
                        break;
                }//switch

                //now we can add the counts into the list
                numberOfElementsPerQuartile.Add(q1ElementCount);
                numberOfElementsPerQuartile.Add(q2ElementCount);
                numberOfElementsPerQuartile.Add(q3ElementCount);
                // The order of the list is fixed as Q1 to Q4, lowest pay first, and
                // GetPercentagePerQuartile reads the counts back by index.
                numberOfElementsPerQuartile.Add(q4ElementCount);
            }//try
            catch (Exception ex)
            {
                throw;
            }//catch

            return numberOfElementsPerQuartile;
        }//GetNumberOfElementsPerQuartile

        /// <summary>
        /// Method to get the percentages for Male employees and Female employees
        /// per quartile, by hourly pay rate.
        /// </summary>
        /// <param name="ls"></param>
        /// <returns></returns>
        public static List<decimal> GetPercentagePerQuartile(List<clsGenderPayGapDataOutput> ls)
        {
            if (ls == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            if (ls.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            int q1ElementCount = 0;
            int q2ElementCount = 0;
            int q3ElementCount = 0;
            int q4ElementCount = 0;
            decimal quartile1MalePercentage = 0;
            decimal quartile2MalePercentage = 0;
            decimal quartile3MalePercentage = 0;
            decimal quartile4MalePercentage = 0;
            decimal quartile1FemalePercentage = 0;
            decimal quartile2FemalePercentage = 0;
            decimal quartile3FemalePercentage = 0;
            decimal quartile4FemalePercentage = 0;

            List<int> quartileElementCounts = new List<int>();
            List<decimal> quartilePercentages = new List<decimal>();

            List<clsGenderPayGapDataOutput> lsOrdered = null;

            try
            {
                //order list by increasing hourly pay rate
                lsOrdered = ls.OrderBy(o => o.HourlyRate).ToList();

                //get the number of elements that need to be in each quartile
                quartileElementCounts = GetNumberOfElementsPerQuartile(lsOrdered);

                // With fewer than 4 employees, some counts are 0. Those quartiles report 0 for
                // both genders.
                q1ElementCount = quartileElementCounts[0];
                q2ElementCount = quartileElementCounts[1];
                q3ElementCount = quartileElementCounts[2];
                q4ElementCount = quartileElementCounts[3];

                //get the percentage of male employees and 
                //female employees for Q1
                quartile1MalePercentage = GetQuartilePercentage(lsOrdered, 0, q1ElementCount, "M");
                quartile1MalePercentage = Math.Round(quartile1MalePercentage, 2);

                quartile1FemalePercentage = GetQuartilePercentage(lsOrdered, 0, q1ElementCount, "F");
                quartile1FemalePercentage = Math.Round(quartile1FemalePercentage, 2);

                // Results are added in pairs, male then female for each quartile from Q1 to Q4.
                // That gives 8 entries, and GetAllGenderPayGapResultsForCompany reads them by
                // index 0 to 7.
                quartilePercentages.Add(quartile1MalePercentage);
                quartilePercentages.Add(quartile1FemalePercentage);

                // Each quartile starts where the previous one ended. The start is the running sum
                // of the earlier counts, so the quartiles never overlap.
                quartile2MalePercentage = GetQuartilePercentage(lsOrdered, q1ElementCount, q2ElementCount, "M");
                quartile2MalePercentage = Math.Round(quartile2MalePercentage, 2);

                quartile2FemalePercentage = GetQuartilePercentage(lsOrdered, q1ElementCount, q2ElementCount, "F");
                quartile2FemalePercentage = Math.Round(quartile2FemalePercentage, 2);

                quartilePercentages.Add(quartile2MalePercentage);
                quartilePercentages.Add(quartile2FemalePercentage);

                quartile3MalePercentage = GetQuartilePercentage(lsOrdered, q1ElementCount + q2ElementCount, q3ElementCount, "M");
                quartile3MalePercentage = Math.Round(quartile3MalePercentage, 2);

                quartile3FemalePercentage = GetQuartilePercentage(lsOrdered, q1ElementCount + q2ElementCount, q3ElementCount, "F");
                quartile3FemalePercentage = Math.Round(quartile3FemalePercentage, 2);

                quartilePercentages.Add(quartile3MalePercentage);
                quartilePercentages.Add(quartile3FemalePercentage);

                quartile4MalePercentage = GetQuartilePercentage(lsOrdered, q1ElementCount + q2ElementCount + q3ElementCount, q4ElementCount, "M");
                quartile4MalePercentage = Math.Round(quartile4MalePercentage, 2);

                quartile4FemalePercentage = GetQuartilePercentage(lsOrdered, q1ElementCount + q2ElementCount + q3ElementCount, q4ElementCount, "F");
                quartile4FemalePercentage = Math.Round(quartile4FemalePercentage, 2);

                quartilePercentages.Add(quartile4MalePercentage);
                quartilePercentages.Add(quartile4FemalePercentage);
            }//try
            catch (Exception ex)
            {
                throw;
            }//catch

            return quartilePercentages;
        }//GetPercentagePerQuartile

        /// <summary>
        /// Method to get the percentage of a gender for a quartile
        /// </summary>
        /// <param name="lsSorted"></param>
        /// <param name="intStartElement"></param>
        /// <param name="intNumberOfElementsInQuartile"></param>
        /// <param name="strGender"></param>
        /// <returns></returns>
        private static decimal GetQuartilePercentage(List<clsGenderPayGapDataOutput> lsSorted, int intStartElement, int intNumberOfElementsInQuartile, string strGender)
        {
            if (lsSorted == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            if (lsSorted.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            int quartileCount = 0;
            int quartileCountForGender = 0;
            decimal quartilePercentageForGender = 0;
            List<clsGenderPayGapDataOutput> lsQuartile;

            try
            {
                // GetRange throws ArgumentException if the start plus count runs past the end of
                // the list. The counts from GetNumberOfElementsPerQuartile always fit.
                lsQuartile = lsSorted.GetRange(intStartElement, intNumberOfElementsInQuartile).ToList();

                quartileCount = lsQuartile.Count;
                quartileCountForGender = lsQuartile.Count(o => o.Gender == strGender);

                if (quartileCount > 0)
                {
                    // Records whose gender is neither "M" nor "F" still count in the denominator,
                    // so the male and female figures can sum to less than 100. For example, 6
                    // people with 3 men give 50.00.
                    quartilePercentageForGender = ((decimal)quartileCountForGender / (decimal)quartileCount) * 100;
                    quartilePercentageForGender = Math.Round(quartilePercentageForGender, 2);
                }
            }//try
            catch (Exception ex)
            {
                throw;
            }//catch

            return quartilePercentageForGender;
        }//GetQuartilePercentage

        /// <summary>
        /// This method gets all the calculations as a set of results for a company
        /// </summary>
        /// <param name="ls"></param>
        /// <returns></returns>
        public static clsGenderPayGapCalculationOutput GetAllGenderPayGapResultsForCompany(List<clsGenderPayGapDataOutput> ls)
        {
            if (ls == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            if (ls.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            clsGenderPayGapCalculationOutput objGenderPayGapCalculationOutput = new
               clsGenderPayGapCalculationOutput();

            List<decimal> quartilePercentages = new List<decimal>();
            List<clsGenderPayGapCalculationOutput> lsGenderPayGapCalculationOutput = new
               List<clsGenderPayGapCalculationOutput>();
            List<clsGenderPayGapCalculationOutput> lsGenderPayGapCalculationOutputResults = new
               List<clsGenderPayGapCalculationOutput>();

            try
            {
                // These lists are fetched again inside the gap methods below. Here they are used
                // only for the raw mean and median rates, and both must be non-empty or the calls
                // throw.
                List<clsGenderPayGapDataOutput> lsMaleFullPayRelevantEmployees =
                    clsGenderPayGapCalculation.GetMaleFullPayRelevantEmployees(ls);
                List<clsGenderPayGapDataOutput> lsFemaleFullPayRelevantEmployees =
                    clsGenderPayGapCalculation.GetFemaleFullPayRelevantEmployees(ls);

                objGenderPayGapCalculationOutput.MeanGenderPayGapForHourlyPay = GetMeanGenderPayGapForHourlyPay(ls);
                objGenderPayGapCalculationOutput.MeanHourlyPayRateForMen = GetMeanHourlyPay(lsMaleFullPayRelevantEmployees);
                objGenderPayGapCalculationOutput.MeanHourlyPayRateForWomen = GetMeanHourlyPay(lsFemaleFullPayRelevantEmployees);
                objGenderPayGapCalculationOutput.MedianGenderPayGapForHourlyPay = GetMedianGenderPayGapForHourlyPay(ls);
                objGenderPayGapCalculationOutput.MedianHourlyPayRateForMen = GetMedianHourlyPay(lsMaleFullPayRelevantEmployees);
                objGenderPayGapCalculationOutput.MedianHourlyPayRateForWomen = GetMedianHourlyPay(lsFemaleFullPayRelevantEmployees);
                // The bonus proportions are computed over all records. The other figures use only
                // full pay relevant employees.
                objGenderPayGapCalculationOutput.ProportionOfMenReceivingBonusPayments = GetProportionOfMalesWhoReceivedABonus(ls);
                objGenderPayGapCalculationOutput.ProportionOfWomenReceivingBonusPayments = GetProportionOfFemalesWhoReceivedABonus(ls);
                objGenderPayGapCalculationOutput.MeanBonusPayGenderPayGap = GetMeanGenderPayGapForBonusPay(ls);
                objGenderPayGapCalculationOutput.MedianBonusPayGenderPayGap = GetMedianGenderPayGapForBonusPay(ls);

                //remove all non-full pay relevant employees
                List<clsGenderPayGapDataOutput> lsRemoveNonFullPayRelevantEmployees =
                    GetFullPayRelevantEmployees(ls);

                //get percentages per quartile
                quartilePercentages = GetPercentagePerQuartile(lsRemoveNonFullPayRelevantEmployees);
                // These indexes depend on the male/female, Q1 to Q4 order produced by
                // GetPercentagePerQuartile.
                objGenderPayGapCalculationOutput.Quartile1MalePercentage = quartilePercentages[0];
                objGenderPayGapCalculationOutput.Quartile1FemalePercentage = quartilePercentages[1];
                objGenderPayGapCalculationOutput.Quartile2MalePercentage = quartilePercentages[2];
                objGenderPayGapCalculationOutput.Quartile2FemalePercentage = quartilePercentages[3];
                objGenderPayGapCalculationOutput.Quartile3MalePercentage = quartilePercentages[4];
                objGenderPayGapCalculationOutput.Quartile3FemalePercentage = quartilePercentages[5];
                objGenderPayGapCalculationOutput.Quartile4MalePercentage = quartilePercentages[6];
                objGenderPayGapCalculationOutput.Quartile4FemalePercentage = quartilePercentages[7];

            }//try
            catch (Exception ex)
            {
                throw;
            }//catch

            return objGenderPayGapCalculationOutput;
        }//GetAllGenderPayGapResultsForCompany

        #endregion

        #region CSV Output Methods Section

        /// <summary>
        /// This method writes the gender pay gap calculation results to a CSV file
        /// </summary>
        /// <param name="objGenderPayGapCalculationOutput"></param>
        /// <param name="strCSVDirectory"></param>
        /// <param name="strCSVFile"></param>
        /// <returns></returns>
        public static bool WriteGenderPayGapCalculationCSVFile(clsGenderPayGapCalculationOutput
           objGenderPayGapCalculationOutput, string strCSVDirectory, string strCSVFile)
        {
            if (objGenderPayGapCalculationOutput == null)
            {
                throw new ArgumentNullException("Invalid object");
            }

            if (strCSVDirectory == null || strCSVDirectory.Trim().Length == 0)
            {
                throw new ArgumentNullException("Invalid Directory");
            }

            if (strCSVFile == null || strCSVFile.Trim().Length == 0)
            {
                throw new ArgumentNullException("Invalid File");
            }

            
            bool fileWriteResult = true;
            string strHeader = "";
            string strData = "";
            List<string> lsOutput = new List<string>();
            List<clsMessage> lsMessagesWriting = new List<clsMessage>();

           
            try
            {
                // The header has 18 columns. The data line below must list the same fields in the
                // same order.
                strHeader = "Mean Gender Pay Gap For Hourly Pay, Mean Hourly Pay Rate For Men, Mean Hourly Pay Rate For Women,";
                strHeader += "Median Gender Pay Gap For Hourly Pay, Median Hourly Pay Rate For Men, Median Hourly Pay Rate For Women,";
                strHeader += "Proportion Of Men Receiving Bonus Payments, Proportion Of Women Receiving Bonus Payments,";
                strHeader += "Mean Bonus Pay Gender Pay Gap,";
                strHeader += "Median Bonus Pay Gender Pay Gap,";
                strHeader += "Quartile 1 Male Percentage, Quartile 1 Female Percentage,";
                strHeader += "Quartile 2 Male Percentage, Quartile 2 Female Percentage,";
                strHeader += "Quartile 3 Male Percentage, Quartile 3 Female Percentage,";
                strHeader += "Quartile 4 Male Percentage, Quartile 4 Female Percentage";

                // Decimals are converted to text using the current culture's number format.
                strData = objGenderPayGapCalculationOutput.MeanGenderPayGapForHourlyPay + "," + objGenderPayGapCalculationOutput.MeanHourlyPayRateForMen + ",";
                strData += objGenderPayGapCalculationOutput.MeanHourlyPayRateForWomen + "," +
                   objGenderPayGapCalculationOutput.MedianGenderPayGapForHourlyPay + "," +
                   objGenderPayGapCalculationOutput.MedianHourlyPayRateForMen + "," +
                   objGenderPayGapCalculationOutput.MedianHourlyPayRateForWomen + "," +
                   objGenderPayGapCalculationOutput.ProportionOfMenReceivingBonusPayments + "," +
                   objGenderPayGapCalculationOutput.ProportionOfWomenReceivingBonusPayments + ",";

                strData += objGenderPayGapCalculationOutput.MeanBonusPayGenderPayGap + ",";
                strData += objGenderPayGapCalculationOutput.MedianBonusPayGenderPayGap + ",";

                strData += objGenderPayGapCalculationOutput.Quartile1MalePercentage + ",";
                strData += objGenderPayGapCalculationOutput.Quartile1FemalePercentage + ",";

                strData += objGenderPayGapCalculationOutput.Quartile2MalePercentage + ",";
                strData += objGenderPayGapCalculationOutput.Quartile2FemalePercentage + ",";

                strData += objGenderPayGapCalculationOutput.Quartile3MalePercentage + ",";
                strData += objGenderPayGapCalculationOutput.Quartile3FemalePercentage + ",";

                strData += objGenderPayGapCalculationOutput.Quartile4MalePercentage + ",";
                strData += objGenderPayGapCalculationOutput.Quartile4FemalePercentage;


                lsOutput.Add(strHeader);
                lsOutput.Add(strData);

                
                //save gender pay gap output file
                fileWriteResult = clsIO.SaveTextFile(strCSVDirectory, strCSVFile, FileExtension.CSV,
                    lsOutput, ref lsMessagesWriting);
                
            }//try
            catch (Exception ex)
            {
                // A bare throw rethrows the original exception with its stack trace intact.
                throw;
            }//catch

            return fileWriteResult;
        }//WriteGenderPayGapCalculationCSVFile


        /// <summary>
        /// This method writes the gender pay gap data for each employee to a CSV file
        /// </summary>
        /// <param name="lsGenderPayGapOutput"></param>
        /// <param name="strCSVDirectory"></param>
        /// <param name="strCSVFile"></param>
        /// <returns></returns>
        public static bool WriteGenderPayGapDataCSVFile(List<clsGenderPayGapDataOutput> 
           lsGenderPayGapOutput, string strCSVDirectory, string strCSVFile)
        {
            if(lsGenderPayGapOutput == null)
            {
                throw new ArgumentNullException("Invalid list");
            }

            if (strCSVDirectory == null || strCSVDirectory.Trim().Length == 0)
            {
                throw new ArgumentNullException("Invalid Directory");
            }

            if (strCSVFile == null || strCSVFile.Trim().Length == 0)
            {
                throw new ArgumentNullException("Invalid File");
            }

            bool fileWriteResult = true;
            string strHeader = "";
            string strData = "";
            List<clsMessage> lsMessagesWriting = new List<clsMessage>();

          
            try
            {
                List<string> lsOutput = new List<string>();
                
                strHeader = "Hours worked, Gender, Total pay in period, Hourly rate, Total bonus in period, Full pay relevant employee";
                lsOutput.Add(strHeader);

                foreach (clsGenderPayGapDataOutput objGenderPayGapDataOutput in lsGenderPayGapOutput)
                {
                    // Gender.ToString() throws NullReferenceException if a record has a null
                    // Gender.
                    strData = objGenderPayGapDataOutput.HoursWorked.ToString() + "," +
                       objGenderPayGapDataOutput.Gender.ToString() + "," +
                       objGenderPayGapDataOutput.TotalPayInPeriod.ToString() + "," +
                       objGenderPayGapDataOutput.HourlyRate.ToString() + "," +
                       objGenderPayGapDataOutput.TotalBonusInPeriod.ToString() + "," +
                       objGenderPayGapDataOutput.FullPayRelevantEmployee.ToString();

                    lsOutput.Add(strData);
                }//foreach

               
                //save gender pay gap output file
                fileWriteResult = clsIO.SaveTextFile(strCSVDirectory, strCSVFile, FileExtension.CSV,
                    lsOutput, ref lsMessagesWriting);
                
            }//try
            catch (Exception ex)
            {
                throw;
            }//catch

            return fileWriteResult;
        }//WriteGenderPayGapDataCSVFile

        #endregion
    }//class
}//namespace
