/*
 * Gives employee and employer contribution figures for a date, written through the ref parameters
 * and chosen by comparing the date with two phase start dates. Only the employee figure depends on
 * the operation: for BasicRateTaxRelief it is four fifths of the other case in each band, e.g. 3.0
 * × 0.8 = 2.4. The method returns true on every path that doesn't throw.
 */
using System;
using GalneRen.Pensions.Constants;
using GalneRen.AutoEnrolment.Enums;

namespace GalneRen.Pensions.Functions
{
    public class clsPension
    {
        public bool GetContributionRates(DateTime dtmDate, PensionCalculationOperation venmPensionCalculationOperation, ref double rdblEE, ref double rdblER)
        {
            bool blnReturn = true;
            // Any other operation value takes the non-relief figures.
            bool blnReliefAtSource = venmPensionCalculationOperation == PensionCalculationOperation.BasicRateTaxRelief;
            try
            {
                // Each comparison includes the time of day, and a date equal to a phase start
                // falls in the later band.
                if (dtmDate < AEPhasingDates.dtmPhase2Start)
                {
                    if (blnReliefAtSource)
                    {
                        rdblEE = 0.8;
                        rdblER = 1.0;
                    }
                    else
                    {
                        rdblEE = 1.0;
                        rdblER = 1.0;
                    }
                }
                else
                {
                    if (dtmDate >= AEPhasingDates.dtmPhase2Start && dtmDate < AEPhasingDates.dtmPhase3Start)
                    {
                        if (blnReliefAtSource)
                        {
                            rdblEE = 2.4;
                            rdblER = 2.0;
                        }
                        else
                        {
                            rdblEE = 3.0;
                            rdblER = 2.0;
                        }
                    }
                    else
                    {
                        if (dtmDate >= AEPhasingDates.dtmPhase3Start)
                        {
                            if (blnReliefAtSource)
                            {
                                rdblEE = 4.0;
                                rdblER = 3.0;
                            }
                            else
                            {
                                rdblEE = 5.0;
                                rdblER = 3.0;
                            }
                        }
                    }
                } 
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
    }
}
