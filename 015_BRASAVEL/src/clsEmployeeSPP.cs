using System;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;
using System.Windows.Forms;

namespace BRASAVEL
{
  /// <summary>
  /// This is a the BLL entity object class for tblEmployeeSPP
  /// </summary>
 	public class clsEmployeeSPP
	{

    /// <summary>
    /// Set row defaults for a new row
    /// </summary>
    /// <param name="rdrEmployeeSPP">The row passed by reference</param>
    public bool SetRowDefaults(ref dstEmployeeSPP.tblEmployeeSPPRow rdrEmployeeSPP)
    {
      // Gives a new row fixed starting values: zero keys and amounts, false flags, and the shared
      // default date where no date is known yet.
      bool blnReturn = true;

      try
      {
        // A foreign key of zero means the row is not yet linked to an employee.
        rdrEmployeeSPP.lngFKEmployee = 0;
        rdrEmployeeSPP.blnAdoption = false;
        // Later checks treat a date that is not after this default as "not entered". For example,
        // ReturnQualifyingWeek returns false for it.
        rdrEmployeeSPP.dtmMatchNotified = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
        rdrEmployeeSPP.dtmExpectedDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
        rdrEmployeeSPP.dtmActualDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
        rdrEmployeeSPP.blnStillBirth = false;
        rdrEmployeeSPP.dtmNotifiedLeaveStart = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
        rdrEmployeeSPP.dtmSPPStop = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
        rdrEmployeeSPP.lngBasicAdjustment = 0;
        rdrEmployeeSPP.dblAverageWeeklyEarnings = 0;
        rdrEmployeeSPP.blnSC3Provided = false;
        rdrEmployeeSPP.dblLEL = 0;
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }

      return blnReturn;

    }

    /// <summary>Get an entry from tblEmployeeSPP based on the PK passed in</summary>
    /// <returns>True or False depending on successful execution</returns>
    /// <param name="vintPK">Primary key in the database table</param>
    /// <param name="rdtEmployeeSPP">The data table passed by reference</param> 
    public bool GetEmployeeSPPRow(int vintPK, ref dstEmployeeSPP.tblEmployeeSPPDataTable rdtEmployeeSPP)
    {
      bool blnReturn = true;
      // A new DAL object is created on each call, so this class keeps no state between calls.
      clsDALEmployeeSPP clsDALEmployeeSPP = new clsDALEmployeeSPP();

      try
      {
        {
          // The result comes from the DAL as it is. Any exception is rethrown to the caller rather
          // than turned into false.
          blnReturn = clsDALEmployeeSPP.SelectRow(vintPK, ref rdtEmployeeSPP);
        }
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }

      return blnReturn;
    }//GetEmployeeSPPRow

    /// <summary>Get all entries from tblEmployeeSPP</summary>
    /// <returns>True or False depending on successful execution</returns>
    /// <param name="rdtEmployeeSPP">The data table passed by reference</param> 
    public bool GetEmployeeSPPRows(ref dstEmployeeSPP.tblEmployeeSPPDataTable rdtEmployeeSPP)
    {
      bool blnReturn = true;
      clsDALEmployeeSPP clsDALEmployeeSPP = new clsDALEmployeeSPP();

      try
      {
        {
          blnReturn = clsDALEmployeeSPP.SelectRows(ref rdtEmployeeSPP);
        }
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }

      return blnReturn;
    }//GetEmployeeSPPRows

    /// <summary>Delete an entry from tblEmployeeSPP based on the PK passed in</summary>
    /// <returns>True or False depending on successful execution</returns>
    /// <param name="vintPK">Primary key in the database table</param>
	  public bool DeleteEmployeeSPPRow(int vintPK)
    {
      bool blnReturn = true;
      clsDALEmployeeSPP clsDALEmployeeSPP = new clsDALEmployeeSPP();

      try
      {
        {
          blnReturn = clsDALEmployeeSPP.DeleteRow(vintPK);
        }
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }

      return blnReturn;
    }//DeleteEmployeeSPPRow

    /// <summary>Delete all entries from tblEmployeeSPP</summary>
    /// <returns>True or False depending on successful execution</returns>
    public bool DeleteEmployeeSPPRows()
    {
      bool blnReturn = true;
      clsDALEmployeeSPP clsDALEmployeeSPP = new clsDALEmployeeSPP();

      try
      {
        {
          blnReturn = clsDALEmployeeSPP.DeleteRows();
        }
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }

      return blnReturn;
    }//DeleteEmployeeSPPRows

    /// <summary>Insert a new entry to the tblEmployeeSPP table based on the DataRow passed in</summary>
    /// <returns>True or False depending on successful execution</returns>
    /// <param name="vdrEmployeeSPP">The data row to insert</param>
    /// <param name="rintPKRowJustInserted">The Primary key in the database table that has just been inserted</param>
    public bool InsertRow(DORVAVO.Datasets.Standard.dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool blnReturn = true;
      clsDALEmployeeSPP clsDALEmployeeSPP = new clsDALEmployeeSPP();
      clsEmployeeSPPValidate clsEmployeeSPPValidate = new clsEmployeeSPPValidate();

      try
      {
        {
          // Validation runs before the insert, and any messages are added to rlsBLLMessage. When
          // validation fails, nothing is written and the method returns false.
          if (clsEmployeeSPPValidate.ValidateEmployeeSPP(vdrEmployeeSPP, ref rlsBLLMessage))
          {
            blnReturn = clsDALEmployeeSPP.InsertRow(vdrEmployeeSPP, ref rintPKRowJustInserted);
          }
          else
          {
            blnReturn = false;
          }
        }
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }

      return blnReturn;
    }//InsertRow

    /// <summary>Insert a new entry to the tblEmployeeSPP table based on the DataRow passed in</summary>
    /// <returns>True or False depending on successful execution</returns>
    /// <param name="vdrEmployeeSPP">The data row to insert</param>
    /// <param name="rintPKRowJustInserted">The Primary key in the database table that has just been inserted</param>
    /// <param name="rcnn">Connection</param>
    /// <param name="rtrn">Transaction</param>
    public bool InsertRow(DORVAVO.Datasets.Standard.dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool blnReturn = true;
      clsDALEmployeeSPP clsDALEmployeeSPP = new clsDALEmployeeSPP();
      clsEmployeeSPPValidate clsEmployeeSPPValidate = new clsEmployeeSPPValidate();

      try
      {
        {
          // Validation comes first here as well. The caller owns the connection and transaction
          // and must commit or roll back. This method does neither.
          if (clsEmployeeSPPValidate.ValidateEmployeeSPP(vdrEmployeeSPP, ref rlsBLLMessage))
          {
            blnReturn = clsDALEmployeeSPP.InsertRow(vdrEmployeeSPP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
          }
          else
          {
            blnReturn = false;
          }
        }
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }

      return blnReturn;
    }//InsertRow

    /// <summary>Update an existing entry in the tblEmployeeSPP table based on the DataRow passed in</summary>
    /// <returns>True or False depending on successful execution</returns>
    /// <param name="vdrEmployeeSPP">The data row to update</param>
	  public bool UpdateRow(DORVAVO.Datasets.Standard.dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool blnReturn = true;
      clsDALEmployeeSPP clsDALEmployeeSPP = new clsDALEmployeeSPP();
      clsEmployeeSPPValidate clsEmployeeSPPValidate = new clsEmployeeSPPValidate();

      try
      {
        {
          // Only rows that pass validation reach the DAL update. On failure the caller has to read
          // rlsBLLMessage to find out why.
          if (clsEmployeeSPPValidate.ValidateEmployeeSPP(vdrEmployeeSPP, ref rlsBLLMessage))
          {
            blnReturn = clsDALEmployeeSPP.UpdateRow(vdrEmployeeSPP);
          }
          else
          {
            blnReturn = false;
          }
        }
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }

      return blnReturn;
    }//UpdateRow

    /// <summary>Update an existing entry in the tblEmployeeSPP table based on the DataRow passed in</summary>
    /// <returns>True or False depending on successful execution</returns>
    /// <param name="vdrEmployeeSPP">The data row to update</param>
    /// <param name="rcnn">Connection</param>
    /// <param name="rtrn">Transaction</param>
    public bool UpdateRow(DORVAVO.Datasets.Standard.dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool blnReturn = true;
      clsDALEmployeeSPP clsDALEmployeeSPP = new clsDALEmployeeSPP();
      clsEmployeeSPPValidate clsEmployeeSPPValidate = new clsEmployeeSPPValidate();

      try
      {
        {
          if (clsEmployeeSPPValidate.ValidateEmployeeSPP(vdrEmployeeSPP, ref rlsBLLMessage))
          {
            blnReturn = clsDALEmployeeSPP.UpdateRow(vdrEmployeeSPP, ref rcnn, ref rtrn);
          }
          else
          {
            blnReturn = false;
          }
        }
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }

      return blnReturn;
    }//UpdateRow


    /// <summary>
    /// Chooses update or insert from the primary key. Both paths validate first.
    /// rintPKRowJustInserted is set only when the row is inserted.
    /// </summary>
    public bool SaveRow(DORVAVO.Datasets.Standard.dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool blnReturn = true;

      try
      {
        // A key of zero or less marks a row that has never been saved, so it is inserted. Any
        // positive key is updated.
        if (vdrEmployeeSPP.lngPKEmployeeSPP > 0)
        {
          blnReturn = UpdateRow(vdrEmployeeSPP, ref rlsBLLMessage);
        }
        else
        {
          blnReturn = InsertRow(vdrEmployeeSPP, ref rintPKRowJustInserted, ref rlsBLLMessage);
        }
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }
      return blnReturn;
    }

    /// <summary>
    /// Save the new entry or updates the existing one
    /// </summary>
    public bool SaveRow(DORVAVO.Datasets.Standard.dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool blnReturn = true;

      try
      {
        // Uses the same key rule as the overload above. Both branches use the caller's connection
        // and transaction, so the save can share a transaction with other writes.
        if (vdrEmployeeSPP.lngPKEmployeeSPP > 0)
        {
          blnReturn = UpdateRow(vdrEmployeeSPP, ref rlsBLLMessage, ref rcnn, ref rtrn);
        }
        else
        {
          blnReturn = InsertRow(vdrEmployeeSPP, ref rintPKRowJustInserted, ref rlsBLLMessage, ref  rcnn, ref  rtrn);
        }
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }
      return blnReturn;
    }

    //FK 
    /// <summary>
    /// Collect row data by the FK
    /// </summary>
    /// <param name="vintFK">FK value passed in</param>
    /// <param name="rdtEmployeeSPP">Returns a populated datatable</param>
    /// <returns>true or false</returns>
    public bool GetRowsByFKEmployee(int vintFK, ref dstEmployeeSPP.tblEmployeeSPPDataTable rdtEmployeeSPP)
    {

      bool blnReturn = true;
      clsDALEmployeeSPP clsDALEmployeeSPP = new clsDALEmployeeSPP();
      try
      {
        {

          // An employee can have several SPP rows, so the table may come back with more than one
          // row, or with none.
          blnReturn = clsDALEmployeeSPP.SelectByFKEmployee(vintFK, ref rdtEmployeeSPP);

        }
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }

      return blnReturn;
    }//GetRowsByFKEmployee

    /// <summary>
    /// Delete row data by the FK
    /// </summary>
    /// <param name="vintFK">FK value passed in</param>
    /// <returns>true or false</returns>
    public bool DeleteRowsByWFKEmployee(int vintFK)
    {

      bool blnReturn = true;
      clsDALEmployeeSPP clsDALEmployeeSPP = new clsDALEmployeeSPP();

      try
      {
        {

          // Removes every SPP row for this employee, for example before the employee is deleted.
          blnReturn = clsDALEmployeeSPP.DeleteByFKEmployee(vintFK);

        }
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }

      return blnReturn;
    }//DeleteRowsByFKEmployee
    /// <summary>
    /// Return the start and end dates for a two/one week SPP. The passed in date marks the 
    /// start of the two/one week paternity leave.
    /// 
    /// The one or two week period defines a calendar week of Monday to Sunday.
    /// </summary>
    public bool ReturnPaternityStartAndEndDates(DateTime vdtmSelectionStart, ref DateTime rdtmTwoWeekPaternityStartDate,
      ref DateTime rdtmTwoWeekPaternityEndDate, ref DateTime rdtmOneWeekPaternityStartDate,
      ref DateTime rdtmOneWeekPaternityEndDate)
    {
      // Moves the selection back to the Monday on or before it. Both periods start on that Monday.
      // The one-week period ends 6 days later and the two-week period ends 13 days later, each on
      // a Sunday. For example, Thursday 15 Mar 2018 gives Monday 12 Mar, with end dates Sunday 18
      // Mar and Sunday 25 Mar. A Monday input is kept as it is.
      bool blnReturn = true;
      try
      {
        DateTime dtmTemp = vdtmSelectionStart;
        // This loop ends within six steps because every week contains a Monday.
        while (dtmTemp.DayOfWeek != DayOfWeek.Monday)
        {
          dtmTemp = dtmTemp.AddDays(-1);
        }
        rdtmOneWeekPaternityStartDate = dtmTemp;
        rdtmTwoWeekPaternityStartDate = dtmTemp;
        rdtmOneWeekPaternityEndDate = dtmTemp.AddDays(6);
        rdtmTwoWeekPaternityEndDate = dtmTemp.AddDays(13);
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }
      return blnReturn;
    }
    /// <summary>
    /// Returns false and leaves rdtmQualifyingWeek unchanged when the expected date has not been
    /// entered.
    /// </summary>
    public bool ReturnQualifyingWeek(DateTime vdtmExpectedDate, ref DateTime rdtmQualifyingWeek)
    {
      bool blnReturn = false;
      try
      {
        if (vdtmExpectedDate > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
        {
          DateTime dtmTemp = vdtmExpectedDate;
          // The loop moves back to the Sunday on or before the expected date. A Sunday expected
          // date is kept as it is.
          while (dtmTemp.DayOfWeek != DayOfWeek.Sunday)
          {
            dtmTemp = dtmTemp.AddDays(-1);
          }
          // Goes back 105 days (15 weeks) to an earlier Sunday, then adds 6 days to give the
          // Saturday that ends that week. For example, Wednesday 14 Mar 2018 steps back to Sunday
          // 11 Mar, then to Sunday 26 Nov 2017, and the result is Saturday 2 Dec 2017.
          dtmTemp = dtmTemp.AddDays(-105);
          rdtmQualifyingWeek = dtmTemp.AddDays(6);
          blnReturn = true;
        }
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }
      return blnReturn;
    }
    /// <summary>
    /// Chooses the tax year from where the qualifying date falls against the current tax year
    /// start, then reads the weekly LEL from the PAYE component.
    /// </summary>
    public bool ReturnLELFromQualifyingWeek(DateTime vdtmQualifyingWeekDate, ref double rdblLEL)
    {
      bool blnReturn = false;
      try
      {
        short shrTaxYear;
        DateTime dtmTaxYearStartLastYear;
        dtmTaxYearStartLastYear = GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart.AddYears(-1);
        // The year of the tax year start, 2017 for 2017-18. Dates before the start one year back use
        // 2015, dates in the year before use 2016, and all later dates use 2017. Any date earlier
        // than that still maps to 2015.
        if (vdtmQualifyingWeekDate < dtmTaxYearStartLastYear)
        {
          shrTaxYear = (short)GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart.Year;
          shrTaxYear -= 2;
        }
        else if (vdtmQualifyingWeekDate < GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart)
        {
          shrTaxYear = (short)GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart.Year;
          shrTaxYear -= 1;
        }
        else
        {
          shrTaxYear = (short)GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart.Year;
        }
        BELDAVO.PAYEX oPAYEX1719 = new BELDAVO.PAYEX();
        oPAYEX1719.PIN = "YOUR_PAYE_PIN";
        oPAYEX1719.TaxYear = shrTaxYear;
        oPAYEX1719.PAYErr = 32767;
        oPAYEX1719.PayDate = 1;
        oPAYEX1719.PAYErr = 32767;
        // NIC() fills in the PAYErr and NIC band values that are read below. The inputs must
        // therefore be set before this call.
        oPAYEX1719.NIC();
        //IS error?
        if (oPAYEX1719.PAYErr != 0)
        {
          blnReturn = false;
          throw new InvalidOperationException("Error " + oPAYEX1719.PAYErr + " occured in PAYE1718.dll");
        }
        else
        {
          // The first entry of the weekly NIC band array is used as the lower earnings limit.
          rdblLEL = oPAYEX1719.mintNICBandW[0];
          blnReturn = true;
        }
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//placeholder
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;
      }
      return blnReturn;
    }
  }//clsEmployeeSPP
}
