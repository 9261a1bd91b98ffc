/*
 * Business-layer wrapper for company-link records that hands every read, delete, insert, update
 * and save to clsDALCompanyLink. Each method returns a bool success flag. Insert and update first
 * run clsCompanyLinkValidate, which reports problems through the caller's message list, and call
 * the data layer only if validation passes. Overloads taking a SqlConnection and SqlTransaction
 * pass them through, so the write runs inside a transaction the caller opened and must later
 * commit or roll back. The class holds no fields, so methods share no state and can be called in
 * any order.
 */
namespace OBROTOR
{
    using System;
    using System.Collections.Generic;
    using System.Windows.Forms;
    using System.Data.SqlClient;

    using QUAVOLIX;
    using QUAVOLIX.Datasets.Standard;

    /// <summary>
    /// Every method creates its own clsDALCompanyLink (and validator where needed), so no
    /// connection or cached data is shared between calls or across instances of this class.
    /// </summary>
    public class clsCompanyLink
    {
        #region "Read"

            /// <summary>
            /// Fills the caller's table with the single row whose primary key is vintPK, delegating
            /// to SelectRow. The table is handed on by ref, so whatever the data layer leaves in it
            /// is what the caller sees, and the return value is exactly the data layer's flag.
            /// </summary>
            public bool GetCompanyLinkRow(int vintPK
                                         ,ref dstCompanyLink.tblCompanyLinkDataTable rdtCompanyLink)
            {
                // Starts as true, but on the normal path it is always overwritten by the data
                // layer's result before returning.
                bool blnSuccess = true;
                clsDALCompanyLink clsDALCompanyLink = new clsDALCompanyLink();
            
                try
                {
                    blnSuccess = clsDALCompanyLink.SelectRow(vintPK
                                                            ,ref rdtCompanyLink);
            
                    return blnSuccess;
                }
                catch (SqlException SqlEx) 
                {
                    blnSuccess = false;
                    // Exceptions are rethrown rather than turned into a false return, so false
                    // here can only come from the data layer itself and callers must still catch
                    // database errors.
                    throw SqlEx;
                }
                catch (Exception ex) 
                {
                    blnSuccess = false;
                    throw ex;
                }
            }

            /// <summary>
            /// Same as GetCompanyLinkRow but with no key, so it asks SelectRows for every
            /// company-link row the data layer returns.
            /// </summary>
            public bool GetCompanyLinkRows(ref dstCompanyLink.tblCompanyLinkDataTable rdtCompanyLink)
            {
                bool blnSuccess = true;
                clsDALCompanyLink clsDALCompanyLink = new clsDALCompanyLink();
            
                try
                {
                    blnSuccess = clsDALCompanyLink.SelectRows(ref rdtCompanyLink);
            
                    return blnSuccess;
                }
                catch (SqlException SqlEx) 
                {
                    blnSuccess = false;
                    throw SqlEx;
                }
                catch (Exception ex) 
                {
                    blnSuccess = false;
                    throw ex;
                }
            }
       
        #endregion

        #region "Delete"

            /// <summary>
            /// Deletes by primary key without validation or any check on vintPK; what happens for a
            /// key that matches no row is decided by DeleteRow.
            /// </summary>
            public bool DeleteCompanyLinkRow(int vintPK)
            {
                bool blnSuccess = true;
                clsDALCompanyLink clsDALCompanyLink = new clsDALCompanyLink();
                
                try
                {
                    blnSuccess = clsDALCompanyLink.DeleteRow(vintPK);
                    
                    return blnSuccess;
                }
                catch (SqlException SqlEx) 
                {
                    blnSuccess = false;
                    throw SqlEx;
                }
                catch (Exception ex) 
                {
                    blnSuccess = false;
                    throw ex;
                }
            }


            /// <summary>
            /// Takes no filter and calls DeleteRows, so it asks the data layer to remove all
            /// company-link rows at once.
            /// </summary>
            public bool DeleteCompanyLinkRows()
            {
                bool blnSuccess = true;
                clsDALCompanyLink clsDALCompanyLink = new clsDALCompanyLink();
                
                try
                {
                    blnSuccess = clsDALCompanyLink.DeleteRows();
                    
                    return blnSuccess;
                }
                catch (SqlException SqlEx) 
                {
                    blnSuccess = false;
                    throw SqlEx;
                }
                catch (Exception ex) 
                {
                    blnSuccess = false;
                    throw ex;
                }
            }
        
        #endregion

        #region "Insert"

            /// <summary>
            /// Validates the row, then inserts it on the data layer's own connection;
            /// rintPKRowJustInserted receives the new key and rlsBLLMessage collects any validation
            /// messages.
            /// </summary>
            public bool InsertRow(dstCompanyLink.tblCompanyLinkRow vdrCompanyLink
                                    ,ref int rintPKRowJustInserted
                                    ,ref List<clsBLLMessage> rlsBLLMessage)
            {
                bool blnSuccess = true;
                clsDALCompanyLink clsDALCompanyLink = new clsDALCompanyLink();
                clsCompanyLinkValidate clsCompanyLinkValidate = new clsCompanyLinkValidate();
                
                try
                {
                    // Validation gates the write: if it fails, the data layer is never called and
                    // no row is inserted.
                    if (clsCompanyLinkValidate.ValidateCompanyLink(vdrCompanyLink, ref rlsBLLMessage))
                    {
                        // Only on this branch can rintPKRowJustInserted be changed; after a
                        // validation failure it keeps whatever value the caller passed in.
                        blnSuccess = clsDALCompanyLink.InsertRow(vdrCompanyLink, ref rintPKRowJustInserted);
                    }
                    else
                    {
                        // A validation failure is reported as false with no exception, so the
                        // caller should read rlsBLLMessage to find out why.
                        blnSuccess = false;
                    }

                    return blnSuccess;
                }
                catch (SqlException SqlEx) 
                {
                    blnSuccess = false;
                    throw SqlEx;
                }
                catch (Exception ex) 
                {
                    blnSuccess = false;
                    throw ex;
                }
            }

            /// <summary>
            /// Transactional insert: same validate-then-insert path, but the caller's connection
            /// and transaction are passed by ref to the data layer, so the insert is only kept if
            /// the caller commits the transaction.
            /// </summary>
            public bool InsertRow(dstCompanyLink.tblCompanyLinkRow vdrCompanyLink
                                    ,ref int rintPKRowJustInserted
                                    ,ref List<clsBLLMessage> rlsBLLMessage
                                    ,ref SqlConnection rcnn
                                    ,ref SqlTransaction rtrn)
            {
                bool blnSuccess = true;
                clsDALCompanyLink clsDALCompanyLink = new clsDALCompanyLink();
                clsCompanyLinkValidate clsCompanyLinkValidate = new clsCompanyLinkValidate();
                
                try
                {
                    if (clsCompanyLinkValidate.ValidateCompanyLink(vdrCompanyLink, ref rlsBLLMessage))
                    {
                        // Nothing here commits or rolls back; if this returns false or throws,
                        // undoing earlier work in the same transaction is left to the caller.
                        blnSuccess = clsDALCompanyLink.InsertRow(vdrCompanyLink, ref rintPKRowJustInserted,ref rcnn, ref rtrn);
                    }
                    else
                    {
                        blnSuccess = false;
                    }

                    return blnSuccess;
                }
                catch (SqlException SqlEx) 
                {
                    blnSuccess = false;
                    throw SqlEx;
                }
                catch (Exception ex) 
                {
                    blnSuccess = false;
                    throw ex;
                }
            }
        #endregion

        #region "Update"

            /// <summary>
            /// Validates the row and, only if it passes, updates the existing record. The row's own
            /// key selects which record changes, and no new key is returned.
            /// </summary>
            public bool UpdateRow(dstCompanyLink.tblCompanyLinkRow vdrCompanyLink
                                    ,ref List<clsBLLMessage> rlsBLLMessage)
            {
                bool blnSuccess = true;
                clsDALCompanyLink clsDALCompanyLink = new clsDALCompanyLink();
                clsCompanyLinkValidate clsCompanyLinkValidate = new clsCompanyLinkValidate();
                
                try
                {
                    if (clsCompanyLinkValidate.ValidateCompanyLink(vdrCompanyLink, ref rlsBLLMessage))
                    {
                        blnSuccess = clsDALCompanyLink.UpdateRow(vdrCompanyLink);
                    }
                    else
                    {
                        blnSuccess = false;
                    }

                    return blnSuccess;
                }
                catch (SqlException SqlEx) 
                {
                    blnSuccess = false;
                    throw SqlEx;
                }
                catch (Exception ex) 
                {
                    blnSuccess = false;
                    throw ex;
                }
            }

            /// <summary>
            /// Transactional update following the same validation gate, with the caller's
            /// connection and transaction passed through to the data layer's UpdateRow.
            /// </summary>
            public bool UpdateRow(dstCompanyLink.tblCompanyLinkRow vdrCompanyLink
                                    ,ref List<clsBLLMessage> rlsBLLMessage
                                    ,ref SqlConnection rcnn
                                    ,ref SqlTransaction rtrn)
            {
                bool blnSuccess = true;
                clsDALCompanyLink clsDALCompanyLink = new clsDALCompanyLink();
                clsCompanyLinkValidate clsCompanyLinkValidate = new clsCompanyLinkValidate();
                
                try
                {
                    if (clsCompanyLinkValidate.ValidateCompanyLink(vdrCompanyLink, ref rlsBLLMessage))
                    {
                        blnSuccess = clsDALCompanyLink.UpdateRow(vdrCompanyLink, ref rcnn, ref rtrn);
                    }
                    else
                    {
                        blnSuccess = false;
                    }

                    return blnSuccess;
                }
                catch (SqlException SqlEx) 
                {
                    blnSuccess = false;
                    throw SqlEx;
                }
                catch (Exception ex) 
                {
                    blnSuccess = false;
                    throw ex;
                }
            }
	
        #endregion

        #region "Save"

            /// <summary>
            /// Inserts or updates depending on the row's key. Unlike InsertRow and UpdateRow,
            /// neither branch runs clsCompanyLinkValidate, so the row goes straight to the data
            /// layer.
            /// </summary>
            public bool SaveRow(dstCompanyLink.tblCompanyLinkRow vdrCompanyLink
                                ,ref int rintPKRowJustInserted
                                ,ref List<clsBLLMessage> rlsBLLMessage)
            {
                bool blnSuccess = true;
                clsDALCompanyLink clsDALCompanyLink = new clsDALCompanyLink();
                
                try
                {
                    // Any positive key means an existing record: a row with lngPKCompanyLink 17 is
                    // updated, while a key of 0 or -1 takes the insert branch.
                    if (vdrCompanyLink.lngPKCompanyLink > 0)
                    {
                        blnSuccess = clsDALCompanyLink.UpdateRow(vdrCompanyLink);
                    }
                    else
                    {
                        // Only the insert branch writes rintPKRowJustInserted; after an update it
                        // keeps the caller's original value.
                        blnSuccess = clsDALCompanyLink.InsertRow(vdrCompanyLink, ref rintPKRowJustInserted);
                    }

                    return blnSuccess;
                }
                catch (SqlException SqlEx) 
                {
                    blnSuccess = false;
                    throw SqlEx;
                }
                catch (Exception ex) 
                {
                    blnSuccess = false;
                    throw ex;
                }
            }


            /// <summary>
            /// Transactional form of SaveRow: the same key-based choice between update and insert,
            /// with both branches running on the caller's connection and transaction.
            /// </summary>
            public bool SaveRow(dstCompanyLink.tblCompanyLinkRow vdrCompanyLink
                                ,ref int rintPKRowJustInserted
                                ,ref List<clsBLLMessage> rlsBLLMessage
                                ,ref SqlConnection rcnn
                                ,ref SqlTransaction rtrn)
            {
                bool blnSuccess = true;
                clsDALCompanyLink clsDALCompanyLink = new clsDALCompanyLink();
                
                try
                {
                    if (vdrCompanyLink.lngPKCompanyLink > 0)
                    {
                        blnSuccess = clsDALCompanyLink.UpdateRow(vdrCompanyLink, ref rcnn, ref rtrn);
                    }
                    else
                    {
                        blnSuccess = clsDALCompanyLink.InsertRow(vdrCompanyLink, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                    }

                    return blnSuccess;
                }
                catch (SqlException SqlEx) 
                {
                    blnSuccess = false;
                    throw SqlEx;
                }
                catch (Exception ex) 
                {
                    blnSuccess = false;
                    throw ex;
                }
            }

        #endregion

        #region "FK Read"

            /// <summary>
            /// Loads every link row whose lngFKCompany matches vintFK, i.e. the links that start
            /// from that company, into the caller's table via SelectByFKCompany.
            /// </summary>
            public bool GetRowsByFKCompany(int vintFK
                                          ,ref dstCompanyLink.tblCompanyLinkDataTable rdtCompanyLink)
            {
                bool blnSuccess = true;
                clsDALCompanyLink clsDALCompanyLink = new clsDALCompanyLink();
            
                try
                {
                    blnSuccess = clsDALCompanyLink.SelectByFKCompany(vintFK
                                                                    ,ref rdtCompanyLink);
            
                    return blnSuccess;
                }
                catch (SqlException SqlEx) 
                {
                    blnSuccess = false;
                    throw SqlEx;
                }
                catch (Exception ex) 
                {
                    blnSuccess = false;
                    throw ex;
                }
            }


            /// <summary>
            /// Counterpart to GetRowsByFKCompany that matches vintFK against lngFKCompanyLinkedTo
            /// instead, giving the links that point to that company.
            /// </summary>
            public bool GetRowsByFKCompanyLinkedTo(int vintFK
                                                  ,ref dstCompanyLink.tblCompanyLinkDataTable rdtCompanyLink)
            {
                bool blnSuccess = true;
                clsDALCompanyLink clsDALCompanyLink = new clsDALCompanyLink();
            
                try
                {
                    blnSuccess = clsDALCompanyLink.SelectByFKCompanyLinkedTo(vintFK
                                                                            ,ref rdtCompanyLink);
            
                    return blnSuccess;
                }
                catch (SqlException SqlEx) 
                {
                    blnSuccess = false;
                    throw SqlEx;
                }
                catch (Exception ex) 
                {
                    blnSuccess = false;
                    throw ex;
                }
            }

        #endregion

        #region "FK Delete"

            /// <summary>
            /// Removes every link row whose lngFKCompany equals vintFK; no rows are read or
            /// validated first.
            /// </summary>
            public bool DeleteRowsByFKCompany(int vintFK)
            {
                bool blnSuccess = true;
                clsDALCompanyLink clsDALCompanyLink = new clsDALCompanyLink();
                
                try
                {
                    blnSuccess = clsDALCompanyLink.DeleteByFKCompany(vintFK);
                    
                    return blnSuccess;
                }
                catch (SqlException SqlEx) 
                {
                    blnSuccess = false;
                    throw SqlEx;
                }
                catch (Exception ex) 
                {
                    blnSuccess = false;
                    throw ex;
                }
            }


            /// <summary>
            /// Removes every link row whose lngFKCompanyLinkedTo equals vintFK, the mirror of
            /// DeleteRowsByFKCompany.
            /// </summary>
            public bool DeleteRowsByFKCompanyLinkedTo(int vintFK)
            {
                bool blnSuccess = true;
                clsDALCompanyLink clsDALCompanyLink = new clsDALCompanyLink();
                
                try
                {
                    blnSuccess = clsDALCompanyLink.DeleteByFKCompanyLinkedTo(vintFK);
                    
                    return blnSuccess;
                }
                catch (SqlException SqlEx) 
                {
                    blnSuccess = false;
                    throw SqlEx;
                }
                catch (Exception ex) 
                {
                    blnSuccess = false;
                    throw ex;
                }
            }

        #endregion

        #region Create Default Records
            /// <summary>
            /// Inserts one link row that ties the company vintPKCompany to itself, inside the
            /// caller's transaction. It is meant to run while that transaction is still open, so
            /// the link is committed or rolled back together with the caller's other writes.
            /// </summary>
            public bool CreateCompanyLinkDefaultRow(int vintPKCompany
                                                    ,ref List<clsBLLMessage> rlsBLLMessage
                                                    ,ref SqlConnection rcnn
                                                    ,ref SqlTransaction rtrnCompany)
            {
                bool blnSuccess = true;
                // The insert goes through a separate clsCompanyLink instance; because the class
                // holds no state, this behaves the same as calling InsertRow on the current
                // object.
                clsCompanyLink clsCompanyLink = new clsCompanyLink();
                dstCompanyLink.tblCompanyLinkDataTable dtbCompanyLink = new dstCompanyLink.tblCompanyLinkDataTable();
                dstCompanyLink.tblCompanyLinkRow drwCompanyLink;
                // Receives the new link's key from the insert but is never returned, so callers
                // cannot learn the created row's key from this method.
                int lngFKRowJustInsertCompanyLink = 0;

                try
                {
                    // NewRow builds a typed row using the table's schema without adding it to
                    // dtbCompanyLink; only the two foreign keys are set below and every other
                    // column keeps its default.
                    drwCompanyLink = (dstCompanyLink.tblCompanyLinkRow)dtbCompanyLink.NewRow();
                    // Both foreign keys get the same value, so for company 5 the new row has
                    // lngFKCompany 5 and lngFKCompanyLinkedTo 5.
                    drwCompanyLink.lngFKCompany = vintPKCompany;
                    drwCompanyLink.lngFKCompanyLinkedTo = vintPKCompany;

                    // Uses the validating transactional overload, so a validation failure returns
                    // false with messages in rlsBLLMessage and nothing is inserted.
                    blnSuccess = clsCompanyLink.InsertRow(drwCompanyLink
                                                           ,ref lngFKRowJustInsertCompanyLink
                                                           ,ref rlsBLLMessage
                                                           ,ref rcnn
                                                           ,ref rtrnCompany);
                }
                catch (SqlException SqlEx)
                {
                    blnSuccess = false;
                    throw SqlEx;
                }
                catch (Exception ex)
                {
                    blnSuccess = false;
                    throw ex;
                }
                finally
                {
                }

                // Returned after the try block because the empty finally does nothing; this point
                // is only reached when no exception was thrown.
                return blnSuccess;
            }
        #endregion

    }
}
