/*
 * Business-layer access to company extension rows, built like the other wrappers here: each method
 * creates a new clsDALCompanyExtension, makes one data-layer call and returns its bool, rethrowing
 * any exception. InsertRow and UpdateRow validate with clsCompanyExtensionValidate before writing
 * and report problems through rlsBLLMessage. SaveRow differs: it calls the data layer directly, so
 * no validation runs and no messages are added on that path. CreateCompanyExtensionDefaultRow
 * builds a row of fixed starting values for a company and inserts it through the validating
 * transactional InsertRow, inside the caller's transaction.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Keeps no fields; every method, including CreateCompanyExtensionDefaultRow, works only from
    /// its arguments.
    /// </summary>
    public class clsCompanyExtension
    {

		//This Method Gets A Single Row From The Database Using The Primary Key.

		public bool GetCompanyExtensionRow(  int vintPK ,ref dstCompanyExtension.tblCompanyExtensionDataTable rdtCompanyExtension ){
		                                               
			bool blnResult = true;
			
			clsDALCompanyExtension objDALCompanyExtension = new  clsDALCompanyExtension();
			
			try{
				
				// The table is passed by ref so the data layer can fill it, and the bool it
				// returns is passed straight back.
				blnResult = objDALCompanyExtension.SelectRow( vintPK,ref rdtCompanyExtension );
				
			}
			catch(SqlException e){
				blnResult = false;
				throw e;
			}
			catch(Exception e){
				blnResult = false;
				throw e;
			}
			
			return blnResult;
			
		}

		//This Method Gets Multiple Rows From The Database.

		public bool GetCompanyExtensionRows(ref dstCompanyExtension.tblCompanyExtensionDataTable rdtCompanyExtension ){
		                                               
			bool blnResult = true;
			
			clsDALCompanyExtension  objDALCompanyExtension = new  clsDALCompanyExtension();
			
			try{
				
				// Reads all company extension rows with no filter; GetRowsByFKCompany narrows this
				// to one company.
				blnResult = objDALCompanyExtension.SelectRows(ref rdtCompanyExtension );
				
			}
			catch(SqlException e){
				blnResult = false;
				throw e;
			}
			catch(Exception e){
				blnResult = false;
				throw e;
			}
			
			return blnResult;
			
			
		}
		
		//This Method Deletes A Single Row Using The Primary Key.

		public bool DeleteCompanyExtensionRow(int vintPK){
			
			bool blnResult = true;
			
			clsDALCompanyExtension objDALCompanyExtension = new  clsDALCompanyExtension();
			
			try{
				
				// vintPK reaches DeleteRow as given, with no check that it is positive.
				blnResult = objDALCompanyExtension.DeleteRow( vintPK );
				
			}
			catch(SqlException e){
				blnResult = false;
				throw e;
			}
			catch(Exception e){
				blnResult = false;
				throw e;
			}
			
			
			return blnResult;
			
		}

		//This Method Deletes All Rows.

		public bool DeleteCompanyExtensionRows(){
			
			bool blnResult = true;
			
			clsDALCompanyExtension objDALCompanyExtension = new  clsDALCompanyExtension();
			
			try{
				
				// Nothing in front of DeleteRows narrows what it removes: no key, filter,
				// validation or transaction.
				blnResult=objDALCompanyExtension.DeleteRows();
				
			}
			catch(SqlException e){
				blnResult = false;
				throw e;
			}
			catch(Exception e){
				blnResult = false;
				throw e;
			}
			
			
			return blnResult;
			
		}

		//This Method Inserts A New Row And Sets The Auto Generated Primary Key.

		public bool InsertRow(dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension ,ref int rintPKRowJustInserted, ref List <clsBLLMessage> rlsBLLMessage ){

			bool blnResult = true;
			
			clsDALCompanyExtension objDALCompanyExtension = new  clsDALCompanyExtension();

			clsCompanyExtensionValidate objCompanyExtensionValidate = new  clsCompanyExtensionValidate();

			
			try{

				// When validation fails no insert happens, false is returned, the reasons stay in
				// rlsBLLMessage and rintPKRowJustInserted is left untouched.
				if( objCompanyExtensionValidate.ValidateCompanyExtension( vdrCompanyExtension ,ref rlsBLLMessage)){
					
					blnResult=objDALCompanyExtension.InsertRow(vdrCompanyExtension ,ref rintPKRowJustInserted);
					
				}
				else{
				  
					blnResult = false;
					
				}

			}
			catch(SqlException e){
				blnResult = false;
				throw e;
			}
			catch(Exception e){
				blnResult = false;
				throw e;
			}
			
			
			return blnResult;
			
		}



		/// <summary>
		/// Transactional insert used by CreateCompanyExtensionDefaultRow; it validates like the
		/// overload above and leaves commit or rollback of rtrn to the caller.
		/// </summary>
		public bool InsertRow(dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension ,ref int rintPKRowJustInserted, ref List <clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn,ref SqlTransaction rtrn){

			bool blnResult = true;
			
			clsDALCompanyExtension objDALCompanyExtension = new  clsDALCompanyExtension();

			clsCompanyExtensionValidate objCompanyExtensionValidate = new  clsCompanyExtensionValidate();

			
			try{

				if( objCompanyExtensionValidate.ValidateCompanyExtension( vdrCompanyExtension ,ref rlsBLLMessage)){
					
					blnResult=objDALCompanyExtension.InsertRow(vdrCompanyExtension ,ref rintPKRowJustInserted, ref rcnn,ref rtrn);
					
				}
				else{
				  
					blnResult = false;
					
				}

			}
			catch(SqlException e){
				blnResult = false;
				throw e;
			}
			catch(Exception e){
				blnResult = false;
				throw e;
			}
			
			
			return blnResult;
			
		}

		//This Method Updates A Row.

		public bool UpdateRow(dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension ,ref List <clsBLLMessage> rlsBLLMessage ){
			
			bool blnResult = true;
			
			clsDALCompanyExtension objDALCompanyExtension = new  clsDALCompanyExtension();

			clsCompanyExtensionValidate objCompanyExtensionValidate = new clsCompanyExtensionValidate();

			
			try{

				// Rejects an invalid row before any database work; only a valid row reaches
				// UpdateRow.
				if( objCompanyExtensionValidate.ValidateCompanyExtension( vdrCompanyExtension, ref rlsBLLMessage)){

					blnResult = objDALCompanyExtension.UpdateRow(vdrCompanyExtension);

				}
				else{
				  
					blnResult = false;
					
				}
				
				
			}
			catch(SqlException e){
				blnResult = false;
				throw e;
			}
			catch(Exception e){
				blnResult = false;
				throw e;
			}
			
			return blnResult;
			
		}


		public bool UpdateRow(dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension ,ref List <clsBLLMessage> rlsBLLMessage,ref SqlConnection rcnn,ref SqlTransaction rtrn){
			
			bool blnResult = true;
			
			clsDALCompanyExtension objDALCompanyExtension = new  clsDALCompanyExtension();

			clsCompanyExtensionValidate objCompanyExtensionValidate = new clsCompanyExtensionValidate();

			
			try{

				// Same check as the non-transactional UpdateRow, with the write then joining the
				// caller's rtrn.
				if( objCompanyExtensionValidate.ValidateCompanyExtension( vdrCompanyExtension, ref rlsBLLMessage)){

					blnResult = objDALCompanyExtension.UpdateRow(vdrCompanyExtension,ref rcnn,ref rtrn);

				}
				else{
				  
					blnResult = false;
					
				}
				
				
			}
			catch(SqlException e){
				blnResult = false;
				throw e;
			}
			catch(Exception e){
				blnResult = false;
				throw e;
			}
			
			return blnResult;
			
		}
		//This Method Either Inserts Or Updates A Row.

		public bool SaveRow(dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension,ref int rintPKRowJustInserted ,ref List <clsBLLMessage> rlsBLLMessage ){
	          
			bool blnResult=true;
			
			clsDALCompanyExtension objDALCompanyExtension = new  clsDALCompanyExtension();

			try{ 
				
				// A key above zero means update and any other value means insert; for example 7
				// updates while 0 inserts and receives a generated key through
				// rintPKRowJustInserted.
				if(vdrCompanyExtension.lngPKCompanyExtension > 0){
					
					// This path and the insert below go straight to the data layer, so no
					// validation runs and rlsBLLMessage is passed through unchanged.
					blnResult=objDALCompanyExtension.UpdateRow(vdrCompanyExtension);
					
				}else{
					
					blnResult = objDALCompanyExtension.InsertRow(vdrCompanyExtension ,ref rintPKRowJustInserted);
					
				}
				
			}
			catch(SqlException e){
				blnResult = false;
				throw e;
			}
			catch(Exception e){
				blnResult = false;
				throw e;
			}
			
			return blnResult;
			
		}


		public bool SaveRow(dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension,ref int rintPKRowJustInserted ,ref List <clsBLLMessage> rlsBLLMessage,ref SqlConnection rcnn,ref SqlTransaction rtrn ){
	          
			bool blnResult=true;
			
			clsDALCompanyExtension objDALCompanyExtension = new  clsDALCompanyExtension();

			try{ 
				
				// Same key rule as the other SaveRow, also without validation, using the caller's
				// rcnn and rtrn.
				if(vdrCompanyExtension.lngPKCompanyExtension > 0){
					
					blnResult=objDALCompanyExtension.UpdateRow(vdrCompanyExtension,ref rcnn,ref rtrn);
					
				}else{
					
					blnResult = objDALCompanyExtension.InsertRow(vdrCompanyExtension ,ref rintPKRowJustInserted,ref rcnn,ref rtrn);
					
				}
				
			}
			catch(SqlException e){
				blnResult = false;
				throw e;
			}
			catch(Exception e){
				blnResult = false;
				throw e;
			}
			
			return blnResult;
			
		}
		//This Method Gets Multiple Rows From The Database As Per The Foreign Key.

		public bool GetRowsByFKCompany(int vintFK ,ref dstCompanyExtension.tblCompanyExtensionDataTable rdtCompanyExtension ){
		                                               
			bool blnResult = true;
			
			clsDALCompanyExtension objDALCompanyExtension = new  clsDALCompanyExtension();
			
			try{
				
				// Filters on the company foreign key through SelectByFKCompany; vintFK is not
				// checked first.
				blnResult = objDALCompanyExtension.SelectByFKCompany( vintFK , ref rdtCompanyExtension );
				
			}
			catch(SqlException e){
				blnResult = false;
				throw e;
			}
			catch(Exception e){
				blnResult = false;
				throw e;
			}
			
			return blnResult;
			
		}

		//This Method Deletes Multiple Rows From The Database As Per The Foreign Key.

		public bool DeleteRowsByFKCompany(int vintFK ){
		                                               
			bool blnResult = true;
			
			clsDALCompanyExtension objDALCompanyExtension = new  clsDALCompanyExtension();
			
			try{
				
				// Deletes by company foreign key outside any caller transaction, since no
				// connection or transaction is accepted.
				blnResult = objDALCompanyExtension.DeleteByFKCompany( vintFK );
				
			}
			catch(SqlException e){
				blnResult = false;
				throw e;
			}
			catch(Exception e){
				blnResult = false;
				throw e;
			}
			
			return blnResult;
			
		}





        /// <summary>
        /// Inserts one starting extension row for a company inside the caller's transaction; it
        /// returns false when validation rejects the row, with the reasons in rlsBLLMessage, and
        /// the generated key is not returned.
        /// </summary>
        public bool CreateCompanyExtensionDefaultRow(int vintPKCompany, ref List <clsBLLMessage> rlsBLLMessage , ref SqlConnection rcnn,ref SqlTransaction rtrnCompany )
        {
            bool blnResult = true;
            
            // A second instance of this class is created and used for the insert; it holds no
            // state, so it behaves the same as a call on this instance.
            clsCompanyExtension objCompanyExtension = new clsCompanyExtension();

            dstCompanyExtension.tblCompanyExtensionDataTable dtbCompanyExtension = new dstCompanyExtension.tblCompanyExtensionDataTable();

            dstCompanyExtension.tblCompanyExtensionRow dtrCompanyExtension;

            // Receives the generated key from InsertRow but is never read afterwards, so callers
            // cannot learn the new row's key from this method.
            int lngPKRowJustInserted = 0;

            try
            {

                // The row is created from a new empty table only for its typed columns and is
                // never added to that table; InsertRow receives it directly.
                dtrCompanyExtension = dtbCompanyExtension.NewtblCompanyExtensionRow();


                // vintPKCompany is stored unchecked as the row's company foreign key.
                dtrCompanyExtension.lngFKCompany = vintPKCompany;
                // The remaining columns get fixed starting values: zero for lngCostings and false
                // for both flags.
                dtrCompanyExtension.lngCostings = 0;
                dtrCompanyExtension.blnShowRetainedHolidayPay = false;
                dtrCompanyExtension.blnBACSListDates = false;
                // Goes through the validating transactional InsertRow rather than the data layer,
                // so a default row can still be refused by clsCompanyExtensionValidate.
                blnResult = objCompanyExtension.InsertRow(dtrCompanyExtension,ref lngPKRowJustInserted, ref rlsBLLMessage,ref rcnn,ref rtrnCompany);




            }
            catch (SqlException e)
            {
                blnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                blnResult = false;
                throw e;
            }

            return blnResult;

        }
	}
}
