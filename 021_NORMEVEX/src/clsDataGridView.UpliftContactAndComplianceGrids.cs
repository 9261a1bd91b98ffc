/*
 * Builds read-only WinForms grids for auto-enrolment and compliance screens. Three helpers add a
 * string date column to the auto-enrolment post-staging summary, holding the date as dd/MM/yyyy or
 * an empty string. Each Populate method clears the bound grid and fills or receives a typed
 * DataTable, using clsPerson, clsPensionFund, clsLUActivityType or the caller. It swaps numeric
 * type columns for text columns, binds the table, then calls the shared helpers: hide key columns,
 * set headers, hide additional columns, make read-only, then widths and sorting where a grid uses
 * them. The fetch inputs come from shared instance state: objDALCompanyFilters,
 * objDALPagingFilters and objSelection. Errors are rethrown, so callers see either an exception or
 * a true/false result.
 */
using System;
using System.Data;
using System.Linq;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Windows.Forms;
using GalneRen.Generic.Constants;
using GalneRen.Generic.Enums;
using GalneRen.Payroll;
using GalneRen.Payroll.Constants;
using BRASAVEL;
using DORVAVO;
using clsDefaultColumnValues = DORVAVO.clsDefaultColumnValues;
using ContactType = GalneRen.Generic.Enums.ContactType;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;
using PdfSharp.Pdf;
using Outlook = Microsoft.Office.Interop.Outlook;

namespace NORMEVEX
{
	public partial class clsDataGridView
	{
		#region AutoEnrolment
		/// <summary>
		/// Adds a string "Last Synced" column if the table lacks one, then overwrites it on every
		/// row, so calling it again on the same table only refreshes the values. The new DataColumn
		/// is used only for its name when the column already exists. Because the catch rethrows,
		/// callers get true or an exception, never false.
		/// </summary>
		private bool CreateLastSyncedColumn(dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable vdtCompanyAutoEnrolmentStatusPostStagingFields)
		{
			bool blnReturn = true;
			DataColumn objDataColumn = new DataColumn();

			try
			{
				objDataColumn.ColumnName = "Last Synced";
				objDataColumn.DataType = typeof(string);

				if (!vdtCompanyAutoEnrolmentStatusPostStagingFields.Columns.Contains(objDataColumn.ColumnName))
				{
					vdtCompanyAutoEnrolmentStatusPostStagingFields.Columns.Add(objDataColumn);
				}

				foreach (dstxAEPostStagingSummary.vwAEPostStagingSummaryRow dr in vdtCompanyAutoEnrolmentStatusPostStagingFields.Rows)
				{
						// A date equal to or earlier than the default sentinel counts as unset and
						// shows as an empty cell instead of the sentinel date.
						if (dr.dtmLastSyncedWithPensionProvider > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
						{
							// Formats as two-digit day, two-digit month and four-digit year,
							// separated by slashes.
							dr[objDataColumn.ColumnName] = dr.dtmLastSyncedWithPensionProvider.ToString("dd/MM/yyyy");
						}
					else
					{
						dr[objDataColumn.ColumnName] = "";
					}
				}
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw ex;
			}
			return blnReturn;
		}

	
		/// <summary>
		/// Works like the "Last Synced" helper, but fills "3 Year Anniversary" from
		/// dtmThreeYearAnniversary. Rows holding the default sentinel get an empty string.
		/// </summary>
		private bool Create3YearAnniversaryDateColumn(dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable vdtCompanyAutoEnrolmentStatusPostStagingFields)
		{
			bool blnReturn = true;
			DataColumn objDataColumn = new DataColumn();

			try
			{
				objDataColumn.ColumnName = "3 Year Anniversary";
				objDataColumn.DataType = typeof(string);

				if (!vdtCompanyAutoEnrolmentStatusPostStagingFields.Columns.Contains(objDataColumn.ColumnName))
				{
					vdtCompanyAutoEnrolmentStatusPostStagingFields.Columns.Add(objDataColumn);
				}

				foreach (dstxAEPostStagingSummary.vwAEPostStagingSummaryRow dr in vdtCompanyAutoEnrolmentStatusPostStagingFields.Rows)
				{
					if (dr.dtmThreeYearAnniversary > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
					{
						dr[objDataColumn.ColumnName] = dr.dtmThreeYearAnniversary.ToString("dd/MM/yyyy");
					}
					else
					{
						dr[objDataColumn.ColumnName] = "";
					}
				}
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw ex;
			}
			return blnReturn;
		}

		/// <summary>
		/// Same pattern again, filling "Re-enrolment Date" from dtmReEnrolmentDate. Only dates
		/// after the default sentinel are shown.
		/// </summary>
		private bool CreateReenrolmentDateColumn(dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable vdtCompanyAutoEnrolmentStatusPostStagingFields)
		{
			bool blnReturn = true;
			DataColumn objDataColumn = new DataColumn();

			try
			{
				objDataColumn.ColumnName = "Re-enrolment Date";
				objDataColumn.DataType = typeof(string);

				if (!vdtCompanyAutoEnrolmentStatusPostStagingFields.Columns.Contains(objDataColumn.ColumnName))
				{
					vdtCompanyAutoEnrolmentStatusPostStagingFields.Columns.Add(objDataColumn);
				}

				foreach (dstxAEPostStagingSummary.vwAEPostStagingSummaryRow dr in vdtCompanyAutoEnrolmentStatusPostStagingFields.Rows)
				{
						if (dr.dtmReEnrolmentDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
						{
							dr[objDataColumn.ColumnName] = dr.dtmReEnrolmentDate.ToString("dd/MM/yyyy");
						}
					else
					{
						dr[objDataColumn.ColumnName] = "";
					}
				}
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw ex;
			}
			return blnReturn;
		}
		#endregion	
    #region UI and Filters

	/// <summary>
	/// Binds a table the caller has already fetched. On zero rows it returns false and leaves the
	/// grid empty with no columns. The steps after binding must run in this order: columns exist
	/// only once DataSource is set, and the width step reads the "colSelect" column that
	/// AddCheckBoxColumn is called to provide.
	/// </summary>
	public bool PopulateEmployeesRequiringUpliftDataGrid(clsDataGridView objDataGridView, dstxEmployeePensionFundByPensionFundAndUpliftState.spxSelectEmployeePensionFundByPensionFundAndUpliftStateDataTable dtEmployeePensionFundByPensionFundAndUpliftState)
	{
		bool blnReturn = true;

		try
		{
			objDataGridView.dgvControl.DataSource = null;
			objDataGridView.dgvControl.Columns.Clear();
			objDataGridView.dgvControl.Rows.Clear();

			if (dtEmployeePensionFundByPensionFundAndUpliftState.Rows.Count > 0)
			{
				objDataGridView.dgvControl.DataSource = dtEmployeePensionFundByPensionFundAndUpliftState;

				HideKeyColumns(objDataGridView.dgvControl);

                    // Hides the AE pension flag and the uplift-state columns. These stay in the
                    // table but are not shown.
                    SetEmployeesRequiringUpliftHeaders(objDataGridView.dgvControl, dtEmployeePensionFundByPensionFundAndUpliftState);

                // Must come before SetEmployeesRequiringUpliftCheckDataGridWidth, which indexes
                // "colSelect" by name whenever MultiSelect is on.
                AddCheckBoxColumn(objDataGridView);

				SetEmployeesRequiringUpliftColumnHeaders(objDataGridView.dgvControl, dtEmployeePensionFundByPensionFundAndUpliftState);

				HideAdditionalColumns(objDataGridView.dgvControl);

				SetEmployeesRequiringUpliftCheckDataGridWidth(objDataGridView.dgvControl, dtEmployeePensionFundByPensionFundAndUpliftState);

				//Set All Columns to readonly
				SetAllColumnsToReadOnly(objDataGridView.dgvControl);
				// Stops the first row from appearing selected after binding.
				objDataGridView.dgvControl.ClearSelection();
			}
			else
			{
				blnReturn = false;
			}

		}
		catch (SqlException ex)
		{
			blnReturn = false;
			throw ex;
		}
		catch (Exception ex)
		{
			blnReturn = false;
			throw ex;
		}

		return blnReturn;

	}

	/// <summary>
	/// Column widths are percentages of the grid's current pixel width. With the select column they
	/// total 7.5+40+12+12+14+14 = 99.5 percent; without it they total 92 percent. The four numeric
	/// columns are right-aligned in both their cells and their headers.
	/// </summary>
	private void SetEmployeesRequiringUpliftCheckDataGridWidth(DataGridView dgvControl, dstxEmployeePensionFundByPensionFundAndUpliftState.spxSelectEmployeePensionFundByPensionFundAndUpliftStateDataTable dtEmployeePensionFundByPensionFundAndUpliftState)
	{
		if (dgvControl.MultiSelect)
		{
			// DisplayIndex 0 moves the select column to the far left, wherever it was added.
			dgvControl.Columns["colSelect"].Width = intConvertColumnWidthFromPercentToPixels(7.5, dgvControl.Width);
			dgvControl.Columns["colSelect"].DisplayIndex = 0;
			dgvControl.Columns["colSelect"].HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter;
		}
		dgvControl.Columns[dtEmployeePensionFundByPensionFundAndUpliftState.strNameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(40, dgvControl.Width);

		dgvControl.Columns[dtEmployeePensionFundByPensionFundAndUpliftState.dblEePercentColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(12, dgvControl.Width);
		dgvControl.Columns[dtEmployeePensionFundByPensionFundAndUpliftState.dblEePercentColumn.ColumnName].DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
		dgvControl.Columns[dtEmployeePensionFundByPensionFundAndUpliftState.dblEePercentColumn.ColumnName].HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight;

		dgvControl.Columns[dtEmployeePensionFundByPensionFundAndUpliftState.dblErPercentColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(12, dgvControl.Width);
		dgvControl.Columns[dtEmployeePensionFundByPensionFundAndUpliftState.dblErPercentColumn.ColumnName].DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
		dgvControl.Columns[dtEmployeePensionFundByPensionFundAndUpliftState.dblErPercentColumn.ColumnName].HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight;
		
		dgvControl.Columns[dtEmployeePensionFundByPensionFundAndUpliftState.dblMPEEColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(14, dgvControl.Width);
		dgvControl.Columns[dtEmployeePensionFundByPensionFundAndUpliftState.dblMPEEColumn.ColumnName].DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
		dgvControl.Columns[dtEmployeePensionFundByPensionFundAndUpliftState.dblMPEEColumn.ColumnName].HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight;
		
		dgvControl.Columns[dtEmployeePensionFundByPensionFundAndUpliftState.dblMPERColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(14, dgvControl.Width);
		dgvControl.Columns[dtEmployeePensionFundByPensionFundAndUpliftState.dblMPERColumn.ColumnName].DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
		dgvControl.Columns[dtEmployeePensionFundByPensionFundAndUpliftState.dblMPERColumn.ColumnName].HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight;
	

	}

	/// <summary>
	/// Replaces the field-style names of the five visible columns with user-facing captions. The
	/// fixed-amount headers label the MPEE and MPER columns.
	/// </summary>
	private void SetEmployeesRequiringUpliftColumnHeaders(DataGridView vdgvControl, dstxEmployeePensionFundByPensionFundAndUpliftState.spxSelectEmployeePensionFundByPensionFundAndUpliftStateDataTable dtEmployeePensionFundByPensionFundAndUpliftState)
	{
		//Set Column Headers
		dgvControl.Columns[dtEmployeePensionFundByPensionFundAndUpliftState.strNameColumn.ColumnName].HeaderText = "Employee Name";
		dgvControl.Columns[dtEmployeePensionFundByPensionFundAndUpliftState.dblEePercentColumn.ColumnName].HeaderText = "Ee Percentage";
		dgvControl.Columns[dtEmployeePensionFundByPensionFundAndUpliftState.dblErPercentColumn.ColumnName].HeaderText = "Er Percentage";
		dgvControl.Columns[dtEmployeePensionFundByPensionFundAndUpliftState.dblMPEEColumn.ColumnName].HeaderText = "Ee Fixed Amount";
		dgvControl.Columns[dtEmployeePensionFundByPensionFundAndUpliftState.dblMPERColumn.ColumnName].HeaderText = "Er Fixed Amount";

	}

	/// <summary>
	/// Hides the AE pension flag and the uplift-state columns by name. The Count check skips the
	/// step for a grid with no columns; on a bound grid, a missing column name throws, and the
	/// catch rethrows it.
	/// </summary>
	private void SetEmployeesRequiringUpliftHeaders(DataGridView vdgvControl, dstxEmployeePensionFundByPensionFundAndUpliftState.spxSelectEmployeePensionFundByPensionFundAndUpliftStateDataTable dtEmployeePensionFundByPensionFundAndUpliftState)
	{
		try
		{
			if (vdgvControl.Columns.Count > 0)
			{
				vdgvControl.Columns[dtEmployeePensionFundByPensionFundAndUpliftState.blnAEPensionColumn.ColumnName].Visible = false;
				vdgvControl.Columns[dtEmployeePensionFundByPensionFundAndUpliftState.lngenmAERateUpliftStateColumn.ColumnName].Visible = false;
			}

		}
		catch (Exception)
		{
			throw;
		}

	}

	/// <summary>
	/// Fetches contacts for the company held in objDALCompanyFilters into a local table, so the
	/// caller never sees the table. The return value is GetContactsByCompany's result, downgraded
	/// to false if the contact-type text column cannot be built. On zero rows the grid is left
	/// empty.
	/// </summary>
	public bool PopulateCompanyContactDataGrid(clsDataGridView vobjDataGridView)
	{
		bool blnReturn = true;
		clsPerson objPerson = new clsPerson();
		dstxCompanyContacts.vwCompanyContactsDataTable dtCompanyContacts = new dstxCompanyContacts.vwCompanyContactsDataTable();

		try
		{
			// Copies the current page number, rows per page and section from the paging filter
			// into the shared company filter before the fetch.
			objDALCompanyFilters.intPageNumber = objDALPagingFilters.intPageNumber;
			objDALCompanyFilters.intRowsPerPage = objDALPagingFilters.intRowsPerPage;
            objDALCompanyFilters.intFKSection = objDALPagingFilters.intFKSection;
            blnReturn = objPerson.GetContactsByCompany(objDALCompanyFilters.intPKCompany, ref dtCompanyContacts);

			vobjDataGridView.dgvControl.DataSource = null;
			vobjDataGridView.dgvControl.Columns.Clear();
			vobjDataGridView.dgvControl.Rows.Clear();

			if (dtCompanyContacts.Rows.Count > 0)
			{
				// make sure all contact types are in table
				AddContactTypesNotYetPopulated(ref dtCompanyContacts);

				// change contact type number to string
				if (CreateContactTypeColumn(dtCompanyContacts, "Contact Type"))
				{
					// The numeric type column is removed only after the text column is filled from
					// it. If that fails, the numeric column is kept, the grid is still bound and
					// false is returned.
					dtCompanyContacts.Columns.Remove(dtCompanyContacts.lngenmContactTypeColumn.ColumnName);
				}
				else
				{
					blnReturn = false;
				}

				vobjDataGridView.dgvControl.DataSource = dtCompanyContacts;

				HideKeyColumns(vobjDataGridView.dgvControl);

				SetCompanyContactsColumnHeaders(vobjDataGridView.dgvControl, dtCompanyContacts);

				HideAdditionalColumns(vobjDataGridView.dgvControl);

				//Set All Columns to readonly
				SetAllColumnsToReadOnly(vobjDataGridView.dgvControl);

				SetCompanyContactsDataGridWidth(vobjDataGridView.dgvControl, dtCompanyContacts);

				DisableSorting(vobjDataGridView);

			}

		}
		catch (SqlException ex)
		{
			blnReturn = false;
			throw ex;
		}
		catch (Exception ex)
		{
			blnReturn = false;
			throw ex;
		}

		return blnReturn;

	}


	/// <summary>
	/// Overload where the caller supplies the company key and the table to fill. After return, the
	/// caller's table holds the fetched rows, any placeholder contact-type rows and the text column
	/// in place of the numeric one. Unlike the first overload, it also clears the grid selection.
	/// </summary>
	public bool PopulateCompanyContactDataGrid(clsDataGridView vobjDataGridView, int vlngFKCompany, dstxCompanyContacts.vwCompanyContactsDataTable rdtCompanyContacts)
	{
		bool blnReturn = true;
		clsPerson objPerson = new clsPerson();
		

		try
		{
			blnReturn = objPerson.GetContactsByCompany(vlngFKCompany, ref rdtCompanyContacts);

			vobjDataGridView.dgvControl.DataSource = null;
			vobjDataGridView.dgvControl.Columns.Clear();
			vobjDataGridView.dgvControl.Rows.Clear();

			if (rdtCompanyContacts.Rows.Count > 0)
			{
				// make sure all contact types are in table
				AddContactTypesNotYetPopulated(ref rdtCompanyContacts);

				// change contact type number to string
				if (CreateContactTypeColumn(rdtCompanyContacts, "Contact Type"))
				{
					rdtCompanyContacts.Columns.Remove(rdtCompanyContacts.lngenmContactTypeColumn.ColumnName);
				}
				else
				{
					blnReturn = false;
				}

				vobjDataGridView.dgvControl.DataSource = rdtCompanyContacts;

				HideKeyColumns(vobjDataGridView.dgvControl);

				SetCompanyContactsColumnHeaders(vobjDataGridView.dgvControl, rdtCompanyContacts);

				HideAdditionalColumns(vobjDataGridView.dgvControl);

				//Set All Columns to readonly
				SetAllColumnsToReadOnly(vobjDataGridView.dgvControl);

				SetCompanyContactsDataGridWidth(vobjDataGridView.dgvControl, rdtCompanyContacts);

				DisableSorting(vobjDataGridView);
				vobjDataGridView.dgvControl.ClearSelection();

			}

		}
		catch (SqlException ex)
		{
			blnReturn = false;
			throw ex;
		}
		catch (Exception ex)
		{
			blnReturn = false;
			throw ex;
		}

		return blnReturn;

	}

	/// <summary>
	/// Picks the fetch from objSelection.enmGlobalSelectionType: all companies, one section, a list
	/// of companies or a single company. Every branch passes blnNotSubmittedOnly through. Any other
	/// selection type throws before the grid is touched, so the old grid contents stay in place.
	/// </summary>
	public bool PopulateDeclarationOfComplianceDataGrid(clsDataGridView vobjDataGridView)
	{
		bool blnReturn = true;
		clsPensionFund objPensionFund = new clsPensionFund();
		dstxDeclarationOfCompliance.vwDeclarationOfComplianceDataTable dtDeclarationOfCompliance = new dstxDeclarationOfCompliance.vwDeclarationOfComplianceDataTable();

		try
		{
			if (objSelection.enmGlobalSelectionType == GalneRen.Generic.Enums.GlobalSelectionType.All)
			{
				blnReturn = objPensionFund.GetDeclarationOfComplianceAllCompanies(objSelection.blnNotSubmittedOnly, ref dtDeclarationOfCompliance);
			}
			else if (objSelection.enmGlobalSelectionType == GalneRen.Generic.Enums.GlobalSelectionType.Section)
			{
				blnReturn = objPensionFund.GetDeclarationOfComplianceBySection(objSelection.lngFKSection, objSelection.blnNotSubmittedOnly, ref dtDeclarationOfCompliance);
			}
			else if (objSelection.enmGlobalSelectionType == GalneRen.Generic.Enums.GlobalSelectionType.Company)
			{
				// Several companies are sent as one comma-joined string; for PKs 12 and 40 the
				// loop builds "12,40," with a trailing comma. A single PK goes to the by-company
				// call. An empty array fails on the index [0] with an exception.
				if (objSelection.intCompanyPKs.Length > 1)
				{
					string intCompanyPKs = "";
					for (int i = 0; i < objSelection.intCompanyPKs.Length; i++)
					{
						intCompanyPKs = intCompanyPKs + objSelection.intCompanyPKs[i].ToString() + ",";
					}

					blnReturn = objPensionFund.GetDeclarationOfComplianceByCompanyPKs(intCompanyPKs, objSelection.blnNotSubmittedOnly, ref dtDeclarationOfCompliance);
				}
				else
				{
					blnReturn = objPensionFund.GetDeclarationOfComplianceByCompany(objSelection.intCompanyPKs[0], objSelection.blnNotSubmittedOnly, ref dtDeclarationOfCompliance);
				}
			}
			else if (objSelection.enmGlobalSelectionType == GalneRen.Generic.Enums.GlobalSelectionType.SingleCompany)
			{
				blnReturn = objPensionFund.GetDeclarationOfComplianceByCompany(objSelection.intCompanyPKs[0], objSelection.blnNotSubmittedOnly, ref dtDeclarationOfCompliance);
			}
			else
			{
				// Raised inside the try, so the general catch rethrows it to the caller.
				throw new Exception("No Global Selection Type specified.");
			}
			
			vobjDataGridView.dgvControl.DataSource = null;
			vobjDataGridView.dgvControl.Columns.Clear();
			vobjDataGridView.dgvControl.Rows.Clear();

			if (dtDeclarationOfCompliance.Rows.Count > 0)
			{

				// Adds the "Other workers" column to the table before binding, so it becomes a
				// grid column. Its boolean result is not checked.
				CreateWorkersNotAccountedColumn(dtDeclarationOfCompliance, "Other workers");

			
				// The numeric pension-type column is dropped only when the text column was built.
				// If building fails, the numeric column stays visible and blnReturn is left
				// unchanged, unlike the contacts grid.
				if (CreatePensionTypeColumn(dtDeclarationOfCompliance, "Pension scheme type (1)"))
				{
					dtDeclarationOfCompliance.Columns.Remove(dtDeclarationOfCompliance.Columns[dtDeclarationOfCompliance.lngAEPensionTypeColumn.ColumnName]);
				}
				

				vobjDataGridView.dgvControl.DataSource = dtDeclarationOfCompliance;

				HideKeyColumns(vobjDataGridView.dgvControl);

				SetDeclarationOfComplianceColumnHeaders(vobjDataGridView.dgvControl, dtDeclarationOfCompliance);

				HideAdditionalColumns(vobjDataGridView.dgvControl);

				//Set All Columns to readonly
				SetAllColumnsToReadOnly(vobjDataGridView.dgvControl);

				DisableSorting(vobjDataGridView);

			}

		}
		catch (SqlException ex)
		{
			blnReturn = false;
			throw ex;
		}
		catch (Exception ex)
		{
			blnReturn = false;
			throw ex;
		}

		return blnReturn;

	}

	
	/// <summary>
	/// Mirrors the declaration grid, but with the redeclaration fetch methods, table type and
	/// header helper. The selection rules are the same: section, comma-joined company list with a
	/// trailing comma, single company, or an exception for any other type.
	/// </summary>
	public bool PopulateRedeclarationOfComplianceDataGrid(clsDataGridView vobjDataGridView)
	{
		bool blnReturn = true;
		clsPensionFund objPensionFund = new clsPensionFund();
		dstxRedeclarationOfCompliance.vwRedeclarationOfComplianceDataTable dtRedeclarationOfCompliance = new dstxRedeclarationOfCompliance.vwRedeclarationOfComplianceDataTable();

		try
		{
			if (objSelection.enmGlobalSelectionType == GalneRen.Generic.Enums.GlobalSelectionType.All)
			{
				blnReturn = objPensionFund.GetRedeclarationOfComplianceAllCompanies(objSelection.blnNotSubmittedOnly, ref dtRedeclarationOfCompliance);
			}
			else if (objSelection.enmGlobalSelectionType == GalneRen.Generic.Enums.GlobalSelectionType.Section)
			{
				blnReturn = objPensionFund.GetRedeclarationOfComplianceBySection(objSelection.lngFKSection, objSelection.blnNotSubmittedOnly, ref dtRedeclarationOfCompliance);
			}
			else if (objSelection.enmGlobalSelectionType == GalneRen.Generic.Enums.GlobalSelectionType.Company)
			{
				// With PKs 5, 9 and 11 the string passed on is "5,9,11,"; with one PK the
				// by-company fetch is used instead.
				if (objSelection.intCompanyPKs.Length > 1)
				{
					string intCompanyPKs = "";
					for (int i = 0; i < objSelection.intCompanyPKs.Length; i++)
					{
						intCompanyPKs = intCompanyPKs + objSelection.intCompanyPKs[i].ToString() + ",";
					}

					blnReturn = objPensionFund.GetRedeclarationOfComplianceByCompanyPKs(intCompanyPKs, objSelection.blnNotSubmittedOnly, ref dtRedeclarationOfCompliance);
				}
				else
				{
					blnReturn = objPensionFund.GetRedeclarationOfComplianceByCompany(objSelection.intCompanyPKs[0], objSelection.blnNotSubmittedOnly, ref dtRedeclarationOfCompliance);
				}
			}
			else if (objSelection.enmGlobalSelectionType == GalneRen.Generic.Enums.GlobalSelectionType.SingleCompany)
			{
				blnReturn = objPensionFund.GetRedeclarationOfComplianceByCompany(objSelection.intCompanyPKs[0], objSelection.blnNotSubmittedOnly, ref dtRedeclarationOfCompliance);
			}
			else
			{
				throw new Exception("No Global Selection Type specified.");
			}

			vobjDataGridView.dgvControl.DataSource = null;
			vobjDataGridView.dgvControl.Columns.Clear();
			vobjDataGridView.dgvControl.Rows.Clear();

			if (dtRedeclarationOfCompliance.Rows.Count > 0)
			{

				CreateWorkersNotAccountedColumn(dtRedeclarationOfCompliance, "Other workers");


				if (CreatePensionTypeColumn(dtRedeclarationOfCompliance, "Pension scheme type (1)"))
				{
					dtRedeclarationOfCompliance.Columns.Remove(dtRedeclarationOfCompliance.Columns[dtRedeclarationOfCompliance.lngAEPensionTypeColumn.ColumnName]);
				}


				vobjDataGridView.dgvControl.DataSource = dtRedeclarationOfCompliance;

				HideKeyColumns(vobjDataGridView.dgvControl);

				SetRedeclarationOfComplianceColumnHeaders(vobjDataGridView.dgvControl, dtRedeclarationOfCompliance);

				HideAdditionalColumns(vobjDataGridView.dgvControl);

				//Set All Columns to readonly
				SetAllColumnsToReadOnly(vobjDataGridView.dgvControl);

				DisableSorting(vobjDataGridView);

			}

		}
		catch (SqlException ex)
		{
			blnReturn = false;
			throw ex;
		}
		catch (Exception ex)
		{
			blnReturn = false;
			throw ex;
		}

		return blnReturn;

	}
	
	/// <summary>
	/// Loads every activity type row, then works on a copy reordered by sort order. Three numeric
	/// key columns are replaced by text columns. Each failed conversion sets the result to false
	/// but does not stop the later steps, so the grid is still bound with whatever columns remain.
	/// </summary>
	public bool PopulateLUActivityTypeDataGrid(clsDataGridView vobjDataGridView)
	{
		bool blnReturn = true;
		clsLUActivityType objLUActivityType = new clsLUActivityType();
		dstLUActivityType.tblLUActivityTypeDataTable dtLUActivityType = new dstLUActivityType.tblLUActivityTypeDataTable();

		try
		{
			blnReturn = objLUActivityType.GetLUActivityTypeRows(ref dtLUActivityType);

			vobjDataGridView.dgvControl.DataSource = null;
			vobjDataGridView.dgvControl.Columns.Clear();
			vobjDataGridView.dgvControl.Rows.Clear();

			if (dtLUActivityType.Rows.Count > 0)
			{
				// All later changes and the binding apply to reorderedTable; dtLUActivityType
				// keeps its original order and columns.
				dstLUActivityType.tblLUActivityTypeDataTable reorderedTable = ReOrderDataTableBySortOrder(dtLUActivityType);

				// set foreign keys to string values
				if (CreateRelativePositionColumn(reorderedTable, "Position Relative to Payslip Date"))
				{
					// Each source column is removed only after its text column has been filled
					// from it. A failed conversion leaves the numeric column in place.
					reorderedTable.Columns.Remove(reorderedTable.lngPositionRelativeToPayslipDateColumn.ColumnName);
				}
				else
				{
					blnReturn = false;
				}

				if (CreateRescheduleActionColumn(reorderedTable, "Rescheduling Action"))
				{
					reorderedTable.Columns.Remove(reorderedTable.lngenmRescheduleActionColumn.ColumnName);
				}
				else
				{
					blnReturn = false;
				}

				if (CreateDefaultActionColumn(reorderedTable, "Default Action"))
				{
					reorderedTable.Columns.Remove(reorderedTable.lngenmDefaultActionColumn.ColumnName);
				}
				else
				{
					blnReturn = false;
				}

				// Runs before binding, so the removed columns never become grid columns.
				RemoveColumnsFromCLUActivityTypeDataTable(reorderedTable);

				vobjDataGridView.dgvControl.DataSource = reorderedTable;

				HideKeyColumns(vobjDataGridView.dgvControl);

				SetLUActivityTypesColumnHeaders(vobjDataGridView.dgvControl, reorderedTable);

				HideAdditionalColumns(vobjDataGridView.dgvControl);

				//Set All Columns to readonly
				SetAllColumnsToReadOnly(vobjDataGridView.dgvControl);

				// Widths are set after the read-only step and against the reordered table, whose
				// column names match the bound grid.
				SetLUActivityTypesDataGridWidth(vobjDataGridView.dgvControl, reorderedTable);

				DisableSorting(vobjDataGridView);

			}

		}
		catch (SqlException ex)
		{
			blnReturn = false;
			throw ex;
		}
		catch (Exception ex)
		{
			blnReturn = false;
			throw ex;
		}

		return blnReturn;

	}

	
	/// <summary>
	/// Makes sure each of five contact types, SolePoint, LeadContact, Authoriser,
	/// FormDeclarationSignatory and Secondary, has at least one row. For each type with no row it
	/// appends one via AddContactTypeRow, checking in that fixed order. For example, a table
	/// holding only LeadContact and Secondary rows gains three rows: SolePoint, Authoriser, then
	/// FormDeclarationSignatory.
	/// </summary>
	private void AddContactTypesNotYetPopulated(ref dstxCompanyContacts.vwCompanyContactsDataTable rdtCompanyContacts)
	{
		// Each check scans the whole table for rows whose lngFKContactType equals the enum's
		// integer value. A type with two or more rows gets no extra row.
		if( rdtCompanyContacts.Where(row => row.lngFKContactType == (int) ContactType.SolePoint).Count() == 0) 
		{
			this.AddContactTypeRow(ContactType.SolePoint, ref rdtCompanyContacts);
		}
		if( rdtCompanyContacts.Where(row => row.lngFKContactType == (int) ContactType.LeadContact).Count()==0 ) 
		{
			this.AddContactTypeRow(ContactType.LeadContact, ref rdtCompanyContacts);
		}
		if( rdtCompanyContacts.Where(row => row.lngFKContactType == (int) ContactType.Authoriser).Count()==0 ) 
		{
			this.AddContactTypeRow(ContactType.Authoriser, ref rdtCompanyContacts);
		}
		if( rdtCompanyContacts.Where(row => row.lngFKContactType == (int) ContactType.FormDeclarationSignatory).Count()==0 ) 
		{
			this.AddContactTypeRow(ContactType.FormDeclarationSignatory, ref rdtCompanyContacts);
		}
		if( rdtCompanyContacts.Where(row => row.lngFKContactType == (int) ContactType.Secondary).Count()==0 ) 
		{
			this.AddContactTypeRow(ContactType.Secondary, ref rdtCompanyContacts);
		}
	}
	#endregion FUnctions
	}
}
