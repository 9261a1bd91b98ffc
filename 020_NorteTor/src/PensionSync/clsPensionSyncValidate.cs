/*
 * Checks employee pension rows against required-field and length rules and reports every failed
 * rule rather than stopping at the first one. ValidatePensionPlayPenAssessment and
 * ValidateMemberMaintenanceAndContributions each walk the rows of a vwPapdis table. For every
 * failed check they build a new clsBLLMessage and append it to the caller's list, which is passed
 * by ref, so messages already in the list are kept. Their boolean result starts true and turns
 * false after any failure, so true means every check passed. The member maintenance check first
 * works out a destination from the first row, then tightens or relaxes its per-employee rules
 * according to that destination.
 */
using System;
using System.Collections.Generic;
using DORVAVO.Datasets.Extended;
using GalneRen.Pensions.Enums;
using GalneRen.Pensions.EnumConversion;
using BRASAVEL;
using GalneRen.Payroll.Validate;
using GalneRen.Generic.Constants;
using clsValidate = GalneRen.Payroll.Validate.clsValidate;

namespace NorteTor.PensionSync {
    /// <summary>
    /// Holds no state between calls. Every method creates its own helpers and writes only to the
    /// list it is given, so one instance can be reused for several tables.
    /// </summary>
    public class clsPensionSyncValidate {
        /// <summary>
        /// Runs four groups of checks on each row: staff number, date of birth, pay, and email. No
        /// check stops the others, so a salaried employee with a zero salary and no date of birth
        /// gets two messages. An empty table adds nothing and returns true.
        /// </summary>
        public bool ValidatePensionPlayPenAssessment(dstxPapdis.vwPapdisDataTable vdtPapdis, ref List<clsBLLMessage> rlsBLLError) {
            // Set to false by any failed check and never set back to true, so a single bad row
            // makes the whole call return false.
            bool blnError = true;
            // A new message object is created for each failure. If one instance were reused, every
            // entry in the list would be the same object and all of them would show the last
            // description written.
            clsBLLMessage lsExceptMessage = new clsBLLMessage();
            // Created once per call and shared by every row's email check.
            clsValidate lsValidate = new clsValidate();

            // The location text in this method is "Surname, Forenames". The member maintenance
            // method mostly uses "Forenames Surname", so the two formats differ between methods.
            foreach (dstxPapdis.vwPapdisRow ldrPapdis in vdtPapdis) {
                // Staff Number
                if (ldrPapdis.lngenmEmployeeReferenceTypeForComms == (int)GalneRen.Pensions.Enums.EmployeeReferenceTypeForComms.StaffNumber) {
                    // The staff number rules apply only when the row's reference type for
                    // communications is StaffNumber. Rows using any other reference type skip all
                    // three staff number checks.
                    if (ldrPapdis.strStaffNo == null) {
                        lsExceptMessage = new clsBLLMessage();
                        lsExceptMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                        lsExceptMessage.MessageTitle = "Validation Error";
                        lsExceptMessage.MessageLocation = "Employee: " + ldrPapdis.strSurname + ", " + ldrPapdis.strForenames;
                        lsExceptMessage.MessageDescription = "Staff number is required.";
                        rlsBLLError.Add(lsExceptMessage);
                        blnError = false;
                    }
                    else if (ldrPapdis.strStaffNo.Trim().Length == 0) {
                        lsExceptMessage = new clsBLLMessage();
                        lsExceptMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                        lsExceptMessage.MessageTitle = "Validation Error";
                        lsExceptMessage.MessageLocation = "Employee: " + ldrPapdis.strSurname + ", " + ldrPapdis.strForenames;
                        lsExceptMessage.MessageDescription = "Staff number is required.";
                        rlsBLLError.Add(lsExceptMessage);
                        blnError = false;
                    }
                    // The limit counts untrimmed characters, so padding spaces count. A
                    // 36-character value fails. A null value fails only the required check above,
                    // never this one.
                    if (ldrPapdis.strStaffNo != null && ldrPapdis.strStaffNo.Length > 35) {
                        lsExceptMessage = new clsBLLMessage();
                        lsExceptMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                        lsExceptMessage.MessageTitle = "Validation Error";
                        lsExceptMessage.MessageLocation = "Employee: " + ldrPapdis.strSurname + ", " + ldrPapdis.strForenames;
                        lsExceptMessage.MessageDescription = "Staff number maximum length (35 characters) exceeded.";
                        rlsBLLError.Add(lsExceptMessage);
                        blnError = false;
                    }
                }

                // Date of birth
                if (ldrPapdis.dtmDOB <= clsDefaultColumnValues.dtm_DEFAULT_VALUE) {
                    lsExceptMessage = new clsBLLMessage();
                    lsExceptMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                    lsExceptMessage.MessageTitle = "Validation Error";
                    lsExceptMessage.MessageLocation = "Employee: " + ldrPapdis.strSurname + ", " + ldrPapdis.strForenames;
                    lsExceptMessage.MessageDescription = "Date of birth is required.";
                    rlsBLLError.Add(lsExceptMessage);
                    blnError = false;
                }

                // Salaried pay/pay rate
                if (ldrPapdis.blnSalaried) {
                    // Only an exact zero fails here. A negative salary passes this check.
                    if (ldrPapdis.dblSalary == 0) {
                        lsExceptMessage = new clsBLLMessage();
                        lsExceptMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                        lsExceptMessage.MessageTitle = "Validation Error";
                        lsExceptMessage.MessageLocation = "Employee: " + ldrPapdis.strSurname + ", " + ldrPapdis.strForenames;
                        lsExceptMessage.MessageDescription = "A salary is required.";
                        rlsBLLError.Add(lsExceptMessage);
                        blnError = false;
                    }
                }
                else {
                    // Either value being zero fails the row, and a single message covers both. For
                    // example, a rate of 12.5 with 0 hours fails.
                    if (ldrPapdis.dblPayRate == 0 || ldrPapdis.dblStdHours == 0) {
                        lsExceptMessage = new clsBLLMessage();
                        lsExceptMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                        lsExceptMessage.MessageTitle = "Validation Error";
                        lsExceptMessage.MessageLocation = "Employee: " + ldrPapdis.strSurname + ", " + ldrPapdis.strForenames;
                        lsExceptMessage.MessageDescription = "A pay rate and hours is required.";
                        rlsBLLError.Add(lsExceptMessage);
                        blnError = false;
                    }
                }

                // Check email address
                if (ldrPapdis.strEmailAddress.Trim().Length > 0) {
                    // The untrimmed address is passed to ValidEmailAddress and quoted as it is in
                    // the message, so surrounding spaces are part of what gets validated.
                    if (!lsValidate.ValidEmailAddress(ldrPapdis.strEmailAddress)) {
                        lsExceptMessage = new clsBLLMessage();
                        lsExceptMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                        lsExceptMessage.MessageTitle = "Validation Error";
                        lsExceptMessage.MessageLocation = "Employee: " + ldrPapdis.strSurname + ", " + ldrPapdis.strForenames;
                        lsExceptMessage.MessageDescription = "Email Address (" + ldrPapdis.strEmailAddress + ") is invalid.";
                        rlsBLLError.Add(lsExceptMessage);
                        blnError = false;
                    }
                }

            }

            // True only if no row failed any check.
            return blnError;
        }
        public bool ValidateWorkerInstruction(dstxPapdis.vwPapdisDataTable vdtPapdis, ref List<clsBLLMessage> rlsBLLError) {
            bool blnError = true;

            return blnError;
        }
        /// <summary>
        /// Runs three header checks once, using the first row, and then a per-employee loop. Both
        /// stages depend on the destination resolved from the first row. Because it indexes row 0
        /// directly, the table must hold at least one row.
        /// </summary>
        public bool ValidateMemberMaintenanceAndContributions(dstxPapdis.vwPapdisDataTable vdtPapdis, ref List<clsBLLMessage> rlsBLLError) {
            bool blnError = true;
            clsBLLMessage lsExceptMessage;
            // Used only to turn the first row's beneficiary text into a destination value.
            clsEnumConversion lsConversion = new clsEnumConversion();
            // Starts at the enum's default value. The conversion call below fills it in through
            // its ref argument.
            PensionSyncDestination lsPensionSyncDest = new PensionSyncDestination();
            // Only the first row's beneficiary is read, and every row is then judged by that one
            // destination. This means all rows are treated as belonging to the same beneficiary.
            lsConversion.GetPensionSyncEnumFromDestination(vdtPapdis[0].strBeneficiary, ref lsPensionSyncDest);

            // Scheme reference required
            if (vdtPapdis[0].strSchemeRef == null || vdtPapdis[0].strSchemeRef.Trim().Length == 0) {
                lsExceptMessage = new clsBLLMessage();
                lsExceptMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                lsExceptMessage.MessageTitle = "Validation Error";
                lsExceptMessage.MessageLocation = "Pension Fund";
                lsExceptMessage.MessageDescription = "Pension scheme reference is required. This error has been generated because no employee payments have a pension fund contribution.";
                rlsBLLError.Add(lsExceptMessage);
                blnError = false;
            }

            // Automatic Enrolment Group required
            if (vdtPapdis[0].strAEGroup == "(None)" && lsPensionSyncDest != PensionSyncDestination.PensionPlaypen) {
                lsExceptMessage = new clsBLLMessage();
                lsExceptMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                lsExceptMessage.MessageTitle = "Validation Error";
                lsExceptMessage.MessageLocation = "Pension Fund";
                lsExceptMessage.MessageDescription = "The payment was processed with no AE Group selected.";
                rlsBLLError.Add(lsExceptMessage);
                blnError = false;
            }

            // Payment source required
            if (lsPensionSyncDest == PensionSyncDestination.PensionPlayEarningsBasedRule) {
                if (vdtPapdis[0].strPaymentSource == "(None)") {
                    lsExceptMessage = new clsBLLMessage();
                    lsExceptMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                    lsExceptMessage.MessageTitle = "Validation Error";
                    lsExceptMessage.MessageLocation = "Pension Fund";
                    lsExceptMessage.MessageDescription = "No payment source specified in the selected pay period.";
                    rlsBLLError.Add(lsExceptMessage);
                    blnError = false;
                }
            }

            // These are declared outside the loop, so they are cleared at the start of each row.
            // Without that, a row with blank forenames would be checked against the previous
            // employee's split names.
            string lstrForename = "";
            string lstrSecondname = "";

            foreach (dstxPapdis.vwPapdisRow ldrPapdis in vdtPapdis) {
                // Forename missing
                if (ldrPapdis.strForenames == null || ldrPapdis.strForenames.Trim().Length == 0) {
                    lsExceptMessage = new clsBLLMessage();
                    lsExceptMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                    lsExceptMessage.MessageTitle = "Validation Error";
                    lsExceptMessage.MessageLocation = "Employee: " + ldrPapdis.strForenames + " " + ldrPapdis.strSurname;
                    lsExceptMessage.MessageDescription = "Forename is required.";
                    rlsBLLError.Add(lsExceptMessage);
                    blnError = false;
                }

                // Forename beyond max length
                lstrForename = "";
                lstrSecondname = "";
                // The split runs on the untrimmed text at single spaces. "Anne Marie Louise" gives
                // forename "Anne" and second name "Marie", and "Louise" is never checked. " Anne"
                // gives an empty forename and "Anne" as the second name.
                if (ldrPapdis.strForenames != null && ldrPapdis.strForenames.Trim().Length > 0) {
                    string[] lstrSplit = ldrPapdis.strForenames.Split(' ');
                    lstrForename = lstrSplit[0];
                    if (lstrSplit.Length > 1) {
                        lstrSecondname = lstrSplit[1];
                    }
                }
                if (lsPensionSyncDest == PensionSyncDestination.PensionPlayEarningsBasedRule) {
                    if (ldrPapdis.strForenames != null && ldrPapdis.strForenames.Trim().Length > 0) {
                        // Each part is limited to 18 characters on its own, so a 19-character
                        // first word fails even if no second name exists. The location shows only
                        // the first word.
                        if (lstrForename.Length > 18) {
                            lsExceptMessage = new clsBLLMessage();
                            lsExceptMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                            lsExceptMessage.MessageTitle = "Validation Error";
                            lsExceptMessage.MessageLocation = "Employee: " + lstrForename + " " + ldrPapdis.strSurname;
                            lsExceptMessage.MessageDescription = "Forename cannot be greater than 18 characters.";
                            rlsBLLError.Add(lsExceptMessage);
                            blnError = false;
                        }
                        // If the forenames contain a single word, the second name stays empty and
                        // passes.
                        if (lstrSecondname.Length > 18) {
                            lsExceptMessage = new clsBLLMessage();
                            lsExceptMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                            lsExceptMessage.MessageTitle = "Validation Error";
                            lsExceptMessage.MessageLocation = "Employee: " + lstrForename + " " + ldrPapdis.strSurname;
                            lsExceptMessage.MessageDescription = "Second name cannot be greater than 18 characters.";
                            rlsBLLError.Add(lsExceptMessage);
                            blnError = false;
                        }
                    }
                }

                // Surname beyond max length
                if (lsPensionSyncDest == PensionSyncDestination.PensionPlayEarningsBasedRule) {
                    // Compared after trimming, so only the visible surname counts toward the
                    // 30-character limit.
                    if (ldrPapdis.strSurname.Trim().Length > 30) {
                        lsExceptMessage = new clsBLLMessage();
                        lsExceptMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                        lsExceptMessage.MessageTitle = "Validation Error";
                        lsExceptMessage.MessageLocation = "Employee: " + ldrPapdis.strForenames + " " + ldrPapdis.strSurname;
                        lsExceptMessage.MessageDescription = "Surname cannot be greater than 30 characters.";
                        rlsBLLError.Add(lsExceptMessage);
                        blnError = false;
                    }
                }

                // Staff Number
                if (ldrPapdis.lngenmEmployeeReferenceTypeForComms == (int)GalneRen.Pensions.Enums.EmployeeReferenceTypeForComms.StaffNumber) {
                    // The required checks mirror the play pen method. The maximum length depends
                    // on the destination: 30 for the earnings-based rule and 35 for all others.
                    if (ldrPapdis.strStaffNo == null) {
                        lsExceptMessage = new clsBLLMessage();
                        lsExceptMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                        lsExceptMessage.MessageTitle = "Validation Error";
                        lsExceptMessage.MessageLocation = "Employee: " + ldrPapdis.strSurname + ", " + ldrPapdis.strForenames;
                        lsExceptMessage.MessageDescription = "Staff number is required.";
                        rlsBLLError.Add(lsExceptMessage);
                        blnError = false;
                    }

                    else if (ldrPapdis.strStaffNo.Trim().Length == 0) {
                        lsExceptMessage = new clsBLLMessage();
                        lsExceptMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                        lsExceptMessage.MessageTitle = "Validation Error";
                        lsExceptMessage.MessageLocation = "Employee: " + ldrPapdis.strSurname + ", " + ldrPapdis.strForenames;
                        lsExceptMessage.MessageDescription = "Staff number is required.";
                        rlsBLLError.Add(lsExceptMessage);
                        blnError = false;
                    }

                    if (lsPensionSyncDest == PensionSyncDestination.PensionPlayEarningsBasedRule) {
                        // Counts untrimmed characters, so a 31-character staff number fails here
                        // but would pass the 35-character limit used for other destinations.
                        if (ldrPapdis.strStaffNo != null && ldrPapdis.strStaffNo.Length > 30) {
                            lsExceptMessage = new clsBLLMessage();
                            lsExceptMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                            lsExceptMessage.MessageTitle = "Validation Error";
                            lsExceptMessage.MessageLocation = "Employee: " + ldrPapdis.strForenames + " " + ldrPapdis.strSurname;
                            lsExceptMessage.MessageDescription = "Staff number cannot be greater than 30 characters.";
                            rlsBLLError.Add(lsExceptMessage);
                            blnError = false;
                        }
                    }
                    else {
                        if (ldrPapdis.strStaffNo != null && ldrPapdis.strStaffNo.Length > 35) {
                            lsExceptMessage = new clsBLLMessage();
                            lsExceptMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                            lsExceptMessage.MessageTitle = "Validation Error";
                            lsExceptMessage.MessageLocation = "Employee: " + ldrPapdis.strSurname + ", " + ldrPapdis.strForenames;
                            lsExceptMessage.MessageDescription = "Staff number maximum length (35 characters) exceeded.";
                            rlsBLLError.Add(lsExceptMessage);
                            blnError = false;
                        }
                    }
                }

                // Date of birth
                if (ldrPapdis.dtmDOB <= clsDefaultColumnValues.dtm_DEFAULT_VALUE) {
                    lsExceptMessage = new clsBLLMessage();
                    lsExceptMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                    lsExceptMessage.MessageTitle = "Validation Error";
                    lsExceptMessage.MessageLocation = "Employee: " + ldrPapdis.strSurname + ", " + ldrPapdis.strForenames;
                    lsExceptMessage.MessageDescription = "Date of birth is required.";
                    rlsBLLError.Add(lsExceptMessage);
                    blnError = false;
                }

                // NI Required?
                if (lsPensionSyncDest == PensionSyncDestination.PensionPlayEarningsBasedRule) {
                    // A National Insurance number is required only for the earnings-based-rule
                    // destination. Other destinations accept a blank or null value.
                    if (ldrPapdis.strNINumber == null || ldrPapdis.strNINumber.Trim().Length == 0) {
                        lsExceptMessage = new clsBLLMessage();
                        lsExceptMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                        lsExceptMessage.MessageTitle = "Validation Error";
                        lsExceptMessage.MessageLocation = "Employee: " + ldrPapdis.strForenames + " " + ldrPapdis.strSurname;
                        lsExceptMessage.MessageDescription = "National Insurance number is required.";
                        rlsBLLError.Add(lsExceptMessage);
                        blnError = false;
                    }
                }

                // Address Line 1 required
                if (ldrPapdis.strAddress1 == null || ldrPapdis.strAddress1.Trim().Length == 0) {
                    lsExceptMessage = new clsBLLMessage();
                    lsExceptMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                    lsExceptMessage.MessageTitle = "Validation Error";
                    lsExceptMessage.MessageLocation = "Employee: " + ldrPapdis.strForenames + " " + ldrPapdis.strSurname;
                    lsExceptMessage.MessageDescription = "Address Line 1 is required.";
                    rlsBLLError.Add(lsExceptMessage);
                    blnError = false;
                }

                // Address Line 1 beyond max length
                if (lsPensionSyncDest == PensionSyncDestination.PensionPlayEarningsBasedRule) {
                    // All four address lines share the same 30-character limit, measured after
                    // trimming and applied only for the earnings-based-rule destination.
                    if (ldrPapdis.strAddress1 != null && ldrPapdis.strAddress1.Trim().Length > 30) {
                        lsExceptMessage = new clsBLLMessage();
                        lsExceptMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                        lsExceptMessage.MessageTitle = "Validation Error";
                        lsExceptMessage.MessageLocation = "Employee: " + ldrPapdis.strForenames + " " + ldrPapdis.strSurname;
                        lsExceptMessage.MessageDescription = "Address Line 1 cannot be greater than 30 characters.";
                        rlsBLLError.Add(lsExceptMessage);
                        blnError = false;
                    }
                }

                // Address Line 2 required
                if (lsPensionSyncDest == PensionSyncDestination.PensionPlayEarningsBasedRule) {
                    if (ldrPapdis.strAddress2 == null || ldrPapdis.strAddress2.Trim().Length == 0) {
                        lsExceptMessage = new clsBLLMessage();
                        lsExceptMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                        lsExceptMessage.MessageTitle = "Validation Error";
                        lsExceptMessage.MessageLocation = "Employee: " + ldrPapdis.strForenames + " " + ldrPapdis.strSurname;
                        lsExceptMessage.MessageDescription = "Address Line 2 is required.";
                        rlsBLLError.Add(lsExceptMessage);
                        blnError = false;
                    }
                }

                // Address Line 2 beyond max length
                if (lsPensionSyncDest == PensionSyncDestination.PensionPlayEarningsBasedRule) {
                    if (ldrPapdis.strAddress2 != null && ldrPapdis.strAddress2.Trim().Length > 30) {
                        lsExceptMessage = new clsBLLMessage();
                        lsExceptMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                        lsExceptMessage.MessageTitle = "Validation Error";
                        lsExceptMessage.MessageLocation = "Employee: " + ldrPapdis.strForenames + " " + ldrPapdis.strSurname;
                        lsExceptMessage.MessageDescription = "Address Line 2 cannot be greater than 30 characters.";
                        rlsBLLError.Add(lsExceptMessage);
                        blnError = false;
                    }
                }

                // Address Line 3 beyond max length
                if (lsPensionSyncDest == PensionSyncDestination.PensionPlayEarningsBasedRule) {
                    if (ldrPapdis.strAddress3.Trim().Length > 30) {
                        lsExceptMessage = new clsBLLMessage();
                        lsExceptMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                        lsExceptMessage.MessageTitle = "Validation Error";
                        lsExceptMessage.MessageLocation = "Employee: " + ldrPapdis.strForenames + " " + ldrPapdis.strSurname;
                        lsExceptMessage.MessageDescription = "Address Line 3 cannot be greater than 30 characters.";
                        rlsBLLError.Add(lsExceptMessage);
                        blnError = false;
                    }
                }

                // Address Line 4 beyond max length
                if (lsPensionSyncDest == PensionSyncDestination.PensionPlayEarningsBasedRule) {
                    if (ldrPapdis.strAddress4.Trim().Length > 30) {
                        lsExceptMessage = new clsBLLMessage();
                        lsExceptMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                        lsExceptMessage.MessageTitle = "Validation Error";
                        lsExceptMessage.MessageLocation = "Employee: " + ldrPapdis.strForenames + " " + ldrPapdis.strSurname;
                        lsExceptMessage.MessageDescription = "Address Line 4 cannot be greater than 30 characters.";
                        rlsBLLError.Add(lsExceptMessage);
                        blnError = false;
                    }
                }

                // Postcode
                if (ldrPapdis.strPostcode == null || ldrPapdis.strPostcode.Trim().Length == 0) {
                    lsExceptMessage = new clsBLLMessage();
                    lsExceptMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                    lsExceptMessage.MessageTitle = "Validation Error";
                    lsExceptMessage.MessageLocation = "Employee: " + ldrPapdis.strForenames + " " + ldrPapdis.strSurname;
                    lsExceptMessage.MessageDescription = "Postcode is required.";
                    rlsBLLError.Add(lsExceptMessage);
                    blnError = false;
                }
            }

            // True only if the header checks and every row's checks all passed. Messages from
            // every failure are already in the caller's list.
            return blnError;
        }
    }
}
