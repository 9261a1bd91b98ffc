/*
 * Business-layer access to company–beneficiary–credential rows: every public method creates a
 * fresh clsDALCompanyBeneficaryCredential, forwards its arguments to one data-layer call and
 * returns that call's bool. Insert and update first run clsCompanyBeneficaryCredentialValidate,
 * which appends messages to the caller's rlsBLLMessage list and blocks the write when it fails.
 * SaveRow picks insert or update from the row's key and then goes through those same validating
 * methods. Overloads taking SqlConnection and SqlTransaction let several writes share one
 * caller-owned transaction, and no state is kept between calls.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Holds no fields, so instances are interchangeable and each call is independent of earlier
    /// ones.
    /// </summary>
    public class clsCompanyBeneficaryCredential
    {

		//This Method Gets A Single Row From The Database Using The Primary Key.

		public bool GetCompanyBeneficaryCredentialRow(  int vintPK ,ref dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable rdtCompanyBeneficaryCredential ){
		                                               
			// True is only a starting value; the returned result is whatever SelectRow reports.
			bool blnResult = true;
			
			clsDALCompanyBeneficaryCredential objDALCompanyBeneficaryCredential = new  clsDALCompanyBeneficaryCredential();
			
			try{
				
				// The table is passed by ref, so the data layer can fill it or hand a different
				// table instance back to the caller.
				blnResult = objDALCompanyBeneficaryCredential.SelectRow( vintPK,ref rdtCompanyBeneficaryCredential );
				
			}
			catch(SqlException e){
				blnResult = false;
				// Both handlers rethrow, so a database or other failure reaches the caller as an
				// exception, never as a false return; the same holds in every method of this
				// class.
				throw e;
			}
			catch(Exception e){
				blnResult = false;
				throw e;
			}
			
			return blnResult;
			
		}

		//This Method Gets Multiple Rows From The Database.

		public bool GetCompanyBeneficaryCredentialRows(ref dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable rdtCompanyBeneficaryCredential ){
		                                               
			bool blnResult = true;
			
			clsDALCompanyBeneficaryCredential  objDALCompanyBeneficaryCredential = new  clsDALCompanyBeneficaryCredential();
			
			try{
				
				// Reads every row with no filter; to read the rows for one company, beneficiary or
				// credential, use the GetRowsByFK methods below.
				blnResult = objDALCompanyBeneficaryCredential.SelectRows(ref rdtCompanyBeneficaryCredential );
				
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

		public bool DeleteCompanyBeneficaryCredentialRow(int vintPK){
			
			bool blnResult = true;
			
			clsDALCompanyBeneficaryCredential objDALCompanyBeneficaryCredential = new  clsDALCompanyBeneficaryCredential();
			
			try{
				
				// The key is passed straight through with no range check, so 0 or a negative value
				// reaches DeleteRow as is.
				blnResult = objDALCompanyBeneficaryCredential.DeleteRow( vintPK );
				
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

		public bool DeleteCompanyBeneficaryCredentialRows(){
			
			bool blnResult = true;
			
			clsDALCompanyBeneficaryCredential objDALCompanyBeneficaryCredential = new  clsDALCompanyBeneficaryCredential();
			
			try{
				
				// No key, filter, validation or transaction sits in front of DeleteRows, so
				// nothing here limits what it removes.
				blnResult=objDALCompanyBeneficaryCredential.DeleteRows();
				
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

		public bool InsertRow(dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential ,ref int rintPKRowJustInserted, ref List <clsBLLMessage> rlsBLLMessage ){

			bool blnResult = true;
			
			clsDALCompanyBeneficaryCredential objDALCompanyBeneficaryCredential = new  clsDALCompanyBeneficaryCredential();

			clsCompanyBeneficaryCredentialValidate objCompanyBeneficaryCredentialValidate = new  clsCompanyBeneficaryCredentialValidate();

			
			try{

				// Validation comes first: when it fails the data layer is never called, nothing is
				// written, false is returned and the reasons are left in rlsBLLMessage;
				// rintPKRowJustInserted then keeps the caller's value.
				if( objCompanyBeneficaryCredentialValidate.ValidateCompanyBeneficaryCredential( vdrCompanyBeneficaryCredential ,ref rlsBLLMessage)){
					
					// Only reached for a valid row; the data layer gets the key by ref so it can
					// report the newly generated primary key back to the caller.
					blnResult=objDALCompanyBeneficaryCredential.InsertRow(vdrCompanyBeneficaryCredential ,ref rintPKRowJustInserted);
					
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
		/// Same validate-then-insert flow, run on the caller's open connection and transaction; a
		/// false return does not roll anything back, so the caller decides whether to commit.
		/// </summary>
		public bool InsertRow(dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential ,ref int rintPKRowJustInserted, ref List <clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn,ref SqlTransaction rtrn){

			bool blnResult = true;
			
			clsDALCompanyBeneficaryCredential objDALCompanyBeneficaryCredential = new  clsDALCompanyBeneficaryCredential();

			clsCompanyBeneficaryCredentialValidate objCompanyBeneficaryCredentialValidate = new  clsCompanyBeneficaryCredentialValidate();

			
			try{

				if( objCompanyBeneficaryCredentialValidate.ValidateCompanyBeneficaryCredential( vdrCompanyBeneficaryCredential ,ref rlsBLLMessage)){
					
					blnResult=objDALCompanyBeneficaryCredential.InsertRow(vdrCompanyBeneficaryCredential ,ref rintPKRowJustInserted, ref rcnn,ref rtrn);
					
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

		public bool UpdateRow(dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential ,ref List <clsBLLMessage> rlsBLLMessage ){
			
			bool blnResult = true;
			
			clsDALCompanyBeneficaryCredential objDALCompanyBeneficaryCredential = new  clsDALCompanyBeneficaryCredential();

			clsCompanyBeneficaryCredentialValidate objCompanyBeneficaryCredentialValidate = new clsCompanyBeneficaryCredentialValidate();

			
			try{

				// An invalid row is rejected before any database work, exactly as in InsertRow,
				// and rlsBLLMessage collects the reasons.
				if( objCompanyBeneficaryCredentialValidate.ValidateCompanyBeneficaryCredential( vdrCompanyBeneficaryCredential, ref rlsBLLMessage)){

					// Takes no separate key argument; everything the data layer needs comes from
					// the row itself.
					blnResult = objDALCompanyBeneficaryCredential.UpdateRow(vdrCompanyBeneficaryCredential);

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
		/// Transactional form of UpdateRow: validation is unchanged and the update joins rtrn on
		/// rcnn, whose commit or rollback stays with the caller.
		/// </summary>
		public bool UpdateRow(dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential ,ref List <clsBLLMessage> rlsBLLMessage,ref SqlConnection rcnn,ref SqlTransaction rtrn){
			
			bool blnResult = true;
			
			clsDALCompanyBeneficaryCredential objDALCompanyBeneficaryCredential = new  clsDALCompanyBeneficaryCredential();

			clsCompanyBeneficaryCredentialValidate objCompanyBeneficaryCredentialValidate = new clsCompanyBeneficaryCredentialValidate();

			
			try{

				if( objCompanyBeneficaryCredentialValidate.ValidateCompanyBeneficaryCredential( vdrCompanyBeneficaryCredential, ref rlsBLLMessage)){

					blnResult = objDALCompanyBeneficaryCredential.UpdateRow(vdrCompanyBeneficaryCredential,ref rcnn,ref rtrn);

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

		public bool SaveRow(dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential,ref int rintPKRowJustInserted ,ref List <clsBLLMessage> rlsBLLMessage ){
	          
			bool blnResult=true;
			
			try{ 
				
				// A key above zero selects update, and any other value selects insert with a
				// generated key. Like InsertRow and UpdateRow, which it calls, this path runs
				// ValidateCompanyBeneficaryCredential and adds any messages to rlsBLLMessage.
				if(vdrCompanyBeneficaryCredential.lngPKCompanyBeneficaryCredential > 0){
					
					// Example: key 42 comes here and rintPKRowJustInserted is not passed on, so it
					// keeps whatever the caller set; key 0 or -5 goes to InsertRow instead.
					blnResult=UpdateRow(vdrCompanyBeneficaryCredential ,ref rlsBLLMessage);
					
				}else{
					
					// A new row reaches InsertRow, which validates it and passes
					// rintPKRowJustInserted down to receive the generated key.
					blnResult = InsertRow(vdrCompanyBeneficaryCredential ,ref rintPKRowJustInserted ,ref rlsBLLMessage);
					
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


		public bool SaveRow(dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential,ref int rintPKRowJustInserted ,ref List <clsBLLMessage> rlsBLLMessage,ref SqlConnection rcnn,ref SqlTransaction rtrn ){
	          
			bool blnResult=true;
			
			try{ 
				
				// Same insert-or-update rule and validation, done inside the caller's transaction.
				// The caller owns the commit, rollback and disposal of rcnn and rtrn.
				if(vdrCompanyBeneficaryCredential.lngPKCompanyBeneficaryCredential > 0){
					
					blnResult=UpdateRow(vdrCompanyBeneficaryCredential ,ref rlsBLLMessage,ref rcnn,ref rtrn);
					
				}else{
					
					// A validation failure here returns false without touching rtrn, so the caller
					// must check the result before committing.
					blnResult = InsertRow(vdrCompanyBeneficaryCredential ,ref rintPKRowJustInserted ,ref rlsBLLMessage,ref rcnn,ref rtrn);
					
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

		public bool GetRowsByFKCompany(int vintFK ,ref dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable rdtCompanyBeneficaryCredential ){
		                                               
			bool blnResult = true;
			
			clsDALCompanyBeneficaryCredential objDALCompanyBeneficaryCredential = new  clsDALCompanyBeneficaryCredential();
			
			try{
				
				// Filters on the company foreign key through SelectByFKCompany; vintFK is passed
				// down with no range check.
				blnResult = objDALCompanyBeneficaryCredential.SelectByFKCompany( vintFK , ref rdtCompanyBeneficaryCredential );
				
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

		public bool GetRowsByFKBeneficiary(int vintFK ,ref dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable rdtCompanyBeneficaryCredential ){
		                                               
			bool blnResult = true;
			
			clsDALCompanyBeneficaryCredential objDALCompanyBeneficaryCredential = new  clsDALCompanyBeneficaryCredential();
			
			try{
				
				// Same pattern as GetRowsByFKCompany, filtering on the beneficiary foreign key
				// instead.
				blnResult = objDALCompanyBeneficaryCredential.SelectByFKBeneficiary( vintFK , ref rdtCompanyBeneficaryCredential );
				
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

		public bool GetRowsByFKCredential(int vintFK ,ref dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable rdtCompanyBeneficaryCredential ){
		                                               
			bool blnResult = true;
			
			clsDALCompanyBeneficaryCredential objDALCompanyBeneficaryCredential = new  clsDALCompanyBeneficaryCredential();
			
			try{
				
				// Same pattern again, filtering on the credential foreign key.
				blnResult = objDALCompanyBeneficaryCredential.SelectByFKCredential( vintFK , ref rdtCompanyBeneficaryCredential );
				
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
			
			clsDALCompanyBeneficaryCredential objDALCompanyBeneficaryCredential = new  clsDALCompanyBeneficaryCredential();
			
			try{
				
				// Deletes by company foreign key with no validation and no transaction parameter,
				// so it cannot join a transaction opened by the caller.
				blnResult = objDALCompanyBeneficaryCredential.DeleteByFKCompany( vintFK );
				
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

		public bool DeleteRowsByFKBeneficiary(int vintFK ){
		                                               
			bool blnResult = true;
			
			clsDALCompanyBeneficaryCredential objDALCompanyBeneficaryCredential = new  clsDALCompanyBeneficaryCredential();
			
			try{
				
				// Beneficiary counterpart of DeleteRowsByFKCompany, with the same lack of
				// transaction support.
				blnResult = objDALCompanyBeneficaryCredential.DeleteByFKBeneficiary( vintFK );
				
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

		public bool DeleteRowsByFKCredential(int vintFK ){
		                                               
			bool blnResult = true;
			
			clsDALCompanyBeneficaryCredential objDALCompanyBeneficaryCredential = new  clsDALCompanyBeneficaryCredential();
			
			try{
				
				// Credential counterpart of the foreign-key deletes above; the bool comes straight
				// from DeleteByFKCredential.
				blnResult = objDALCompanyBeneficaryCredential.DeleteByFKCredential( vintFK );
				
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

	}
}
