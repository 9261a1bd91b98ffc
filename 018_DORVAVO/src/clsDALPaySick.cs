#region StandardUsingStatements

using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

#endregion


namespace DORVAVO
{
  #region Class clsDALPaySick

	///<summary> DAL class for main table : tblPaySick.
  ///  has methods  : 
  ///    - SelectRow            : select a single row by PK.
  ///    - SelectRows           : select all rows.
  ///    - DeleteRow            : delete a single row.
  ///    - DeleteRows           : delete all rows.
  ///    - InsertRow            : insert a single row.
  ///    - UpdateRow            : update a single row.
  ///    - SelectByFK___        : select by FK.
  ///</summary>
  public class clsDALPaySick
  {

    //Methods
    ///<summary> Method select single row of PaySick by PK.</summary>
    public bool SelectRow(int vintPK, ref dstPaySick.tblPaySickDataTable rdtPaySick)
    {
      // Returns true when the key matches a row. The row is added to the caller's table, and
      // errors are thrown on rather than turned into false.
      bool blnFound = true;
      string strSql = "";
      string strHrsDBConString = "";

      try        
      {
        //Get connection string
        clsConnection clsConnection = new clsConnection();
        // A false from this lookup does not stop the query, but the method then returns false
        // whatever it loads.
        blnFound = clsConnection.GetConnectionString(ref strHrsDBConString);

        //Open connection
        using (SqlConnection cnn = new SqlConnection(strHrsDBConString))
        {

        SqlCommand cmmd = new SqlCommand();
		    cmmd.CommandType = CommandType.StoredProcedure;
        //Stored Proc name
        strSql = "spSelect1PaySick";
        cmmd.CommandText = strSql;

        //Params
		    cmmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
        cmmd.Connection = cnn;
        cnn.Open();
        
        
        //Load datatable.
        rdtPaySick.Load(cmmd.ExecuteReader());
        //No better indicator of not found in this instance so use .count
        if (rdtPaySick.Rows.Count == 0)
        {
          // Load merges into the caller's table, so rows held before the call count here too. Pass
          // an empty table so that false means no match.
          blnFound = false;
        }
        cnn.Close();
        }
        
      }
      catch (SqlException sex)
      {
        blnFound = false;
        throw sex;
      }
      catch (Exception ex)
      {
        blnFound = false;
        throw ex;
      }

      return blnFound;
    }
    
    
    ///<summary> Method select all rows of table PaySick.</summary>
    public bool SelectRows(ref dstPaySick.tblPaySickDataTable rdtPaySick)
		{
		  // False when no rows were loaded into an empty table, or when the connection string
		  // lookup gave false.
		  bool blnFound = true;
      string strSql = "";
      string strHrsDBConString = "";

      try        
      {
        //Get connection string
        clsConnection clsConnection = new clsConnection();
        blnFound = clsConnection.GetConnectionString(ref strHrsDBConString);

        //Open connection
        using (SqlConnection cnn = new SqlConnection(strHrsDBConString))
        {

        SqlCommand cmmd = new SqlCommand();
        cmmd.CommandType = CommandType.StoredProcedure;
        //Stored Proc name
        strSql = "spSelectAllPaySick";
        cmmd.CommandText = strSql;

        cmmd.Connection = cnn;
        cnn.Open();
        
        
        //Load datatable.
        rdtPaySick.Load(cmmd.ExecuteReader());
        //No better indicator of not found in this instance so use .count
        if (rdtPaySick.Rows.Count == 0)
        {
          blnFound = false;
        }
        cnn.Close();
        }
        
      }
      catch (SqlException sex)
      {
        blnFound = false;
        throw sex;
      }
      catch (Exception ex)
      {
        blnFound = false;
        throw ex;
      }

			return blnFound;
		}
    

    ///<summary> Method delete single row of PaySick by PK.</summary>
    public bool DeleteRow(int vintPK)
    {
      bool blnFound = true;
      string strSql = "";
      string strHrsDBConString = "";

      try        
      {
        //Get connection string
        clsConnection clsConnection = new clsConnection();
        blnFound = clsConnection.GetConnectionString(ref strHrsDBConString);

        //Open connection
        using (SqlConnection cnn = new SqlConnection(strHrsDBConString))
        {

        SqlCommand cmmd = new SqlCommand();
        cmmd.CommandType = CommandType.StoredProcedure;
        //Stored Proc name
        strSql = "spDelete1PaySick";
        cmmd.CommandText = strSql;

        //Params
        cmmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
        cmmd.Connection = cnn;
        cnn.Open();
        // Only a count of exactly 0 gives false. A -1, which ADO.NET returns when the procedure
        // reports no count, counts as success.
        int intNoRowChanged = cmmd.ExecuteNonQuery();
        if (intNoRowChanged == 0)
        {
          blnFound = false;
        }
        cnn.Close();
        }
        
      }
      catch (SqlException sex)
      {
        blnFound = false;
        throw sex;
      }
      catch (Exception ex)
      {
        blnFound = false;
        throw ex;
      }

      return blnFound;
    }

    
    ///<summary> Method delete all rows of table PaySick.</summary>
    public bool DeleteRows()
		{
		  // Deletes every sick pay row. An already empty table gives false, not an error.
		  bool blnFound = true;
      string strSql = "";
      string strHrsDBConString = "";

      try        
      {
        //Get connection string
        clsConnection clsConnection = new clsConnection();
        blnFound = clsConnection.GetConnectionString(ref strHrsDBConString);

        //Open connection
        using (SqlConnection cnn = new SqlConnection(strHrsDBConString))
        {

        SqlCommand cmmd = new SqlCommand();
        cmmd.CommandType = CommandType.StoredProcedure;
        //Stored Proc name
        strSql = "spDeleteAllPaySick";
        cmmd.CommandText = strSql;

        cmmd.Connection = cnn;
        cnn.Open();
        int intNoRowChanged = cmmd.ExecuteNonQuery();
        if (intNoRowChanged == 0)
        {
          blnFound = false;
        }
        cnn.Close();
        }
        
      }
      catch (SqlException sex)
      {
        blnFound = false;
        throw sex;
      }
      catch (Exception ex)
      {
        blnFound = false;
        throw ex;
      }

			return blnFound;
    }

    ///<summary> Method insert a row into PaySick.
    ///  for composition.</summary>
    public bool InsertRow(dstPaySick.tblPaySickRow vdrPaySick, ref int rintPKRowJustInserted)
    {
      bool blnFound = true;
      string strSql = "";
      string strHrsDBConString = "";
      clsDALPaySickParameter clsDALPaySickParameter = new clsDALPaySickParameter();

      try        
      {
        //Get connection string.
        clsConnection clsConnection = new clsConnection();
        blnFound = clsConnection.GetConnectionString(ref strHrsDBConString);

        //Open connection.
        using (SqlConnection cnn = new SqlConnection(strHrsDBConString))
        {

        SqlCommand cmmd = new SqlCommand();
        cmmd.CommandType = CommandType.StoredProcedure;
        //Stored Proc name.
        strSql = "spInsertPaySick";
        cmmd.CommandText = strSql;

        //Parameters.
        clsDALPaySickParameter.SetParameter(ref cmmd, vdrPaySick, clsEnum.enmSQLOperation.Insert);
        cmmd.Connection = cnn;
        cnn.Open();
        // The procedure must return the new key as an int in the first column of the first row. A
        // null or decimal result throws and leaves rintPKRowJustInserted unchanged.
        rintPKRowJustInserted = (int)cmmd.ExecuteScalar();
        cnn.Close();
        }
        
      }
      catch (SqlException sex)
      {
        blnFound = false;
        throw sex;
      }
      catch (Exception ex)
      {
        blnFound = false;
        throw ex;
      }

      // This flag is only the connection string lookup result. The new key shows that the insert
      // ran.
      return blnFound;
    }

    ///<summary> Method overload to insert a row into PaySick.
    ///  for composition.</summary>
    public bool InsertRow(dstPaySick.tblPaySickRow vdrPaySick, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      // Runs inside the caller's transaction. The caller must pass an open connection with rtrn
      // begun on it, and keeps commit, rollback and closing. Neither ref argument is reassigned.
      bool blnFound = true;
      string strSql = "";
      clsDALPaySickParameter clsDALPaySickParameter = new clsDALPaySickParameter();

      try        
      {
        SqlCommand cmmd = new SqlCommand();
        cmmd.CommandType = CommandType.StoredProcedure;
        //Stored Proc name.
        strSql = "spInsertPaySick";
        cmmd.CommandText = strSql;

        //Parameters.
        clsDALPaySickParameter.SetParameter(ref cmmd, vdrPaySick, clsEnum.enmSQLOperation.Insert);
        cmmd.Connection = rcnn;
        // Without this, SqlCommand refuses to run on a connection with a pending local
        // transaction.
        cmmd.Transaction = rtrn;
        rintPKRowJustInserted = (int)cmmd.ExecuteScalar();
        
      }
      catch (SqlException sex)
      {
        blnFound = false;
        throw sex;
      }
      catch (Exception ex)
      {
        blnFound = false;
        throw ex;
      }

      // Always true when no exception is thrown.
      return blnFound;
    }
    

    ///<summary> Method update information about PaySick
    ///  in DB.</summary>
    public bool UpdateRow(dstPaySick.tblPaySickRow vdrPaySick)
    { 
      // Returns false only when the procedure reports exactly 0 changed rows.
      bool blnFound = true;
      string strSql = "";
      string strHrsDBConString = "";
      int intNoRowChanged = 0;
      clsDALPaySickParameter clsDALPaySickParameter = new clsDALPaySickParameter();

      try        
      {
        //Get connection string.
        clsConnection clsConnection = new clsConnection();
        blnFound = clsConnection.GetConnectionString(ref strHrsDBConString);

        //Open connection.
        using (SqlConnection cnn = new SqlConnection(strHrsDBConString))
        {

        SqlCommand cmmd = new SqlCommand();
        cmmd.CommandType = CommandType.StoredProcedure;
        //Stored Proc name.
        strSql = "spUpdatePaySick";
        cmmd.CommandText = strSql;

        //Parameters.
        clsDALPaySickParameter.SetParameter(ref cmmd, vdrPaySick, clsEnum.enmSQLOperation.Update);
        cmmd.Connection = cnn;
        cnn.Open();
        intNoRowChanged = cmmd.ExecuteNonQuery();
        if (intNoRowChanged == 0)
        {
          blnFound = false;
        }
        cnn.Close();
        }
        
      }
      catch (SqlException sex)
      {
        blnFound = false;
        throw sex;
      }
      catch (Exception ex)
      {
        blnFound = false;
        throw ex;
      }

      return blnFound;
    }

    ///<summary> Method overload update information about PaySick
    ///  in DB.</summary>
    public bool UpdateRow(dstPaySick.tblPaySickRow vdrPaySick, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    { 
      // Transaction form of UpdateRow, with the same ownership rules as the transaction insert. It
      // uses the same procedure and operation, so a parameter change must suit both overloads.
      bool blnFound = true;
      string strSql = "";
      int intNoRowChanged = 0;
      clsDALPaySickParameter clsDALPaySickParameter = new clsDALPaySickParameter();

      try        
      {
        SqlCommand cmmd = new SqlCommand();
        cmmd.CommandType = CommandType.StoredProcedure;
        //Stored Proc name.
        strSql = "spUpdatePaySick";
        cmmd.CommandText = strSql;

        //Parameters.
        clsDALPaySickParameter.SetParameter(ref cmmd, vdrPaySick, clsEnum.enmSQLOperation.Update);
        cmmd.Connection = rcnn;
        cmmd.Transaction = rtrn;
        intNoRowChanged = cmmd.ExecuteNonQuery();
        if (intNoRowChanged == 0)
        {
          blnFound = false;
        }
        
      }
      catch (SqlException sex)
      {
        blnFound = false;
        throw sex;
      }
      catch (Exception ex)
      {
        blnFound = false;
        throw ex;
      }

      return blnFound;
    }
    
    
    ///<summary> Method select by FK method for PaySick</summary>
    public bool SelectByFKPay(int vintFK, ref dstPaySick.tblPaySickDataTable rdtPaySick)
    {
      // Rows for parent key vintFK, sent as @lngFK. The same count and connection string rules as
      // SelectRow apply.
      bool blnFound = true;
      string strSql = "";
      string strHrsDBConString = "";

      try        
      {
        //Get connection string
        clsConnection clsConnection = new clsConnection();
        blnFound = clsConnection.GetConnectionString(ref strHrsDBConString);

        //Open connection
        using (SqlConnection cnn = new SqlConnection(strHrsDBConString))
        {

        SqlCommand cmmd = new SqlCommand();
        cmmd.CommandType = CommandType.StoredProcedure;
        //Stored Proc name.
        strSql = "spSelectByFKForPaySickByPay";
        cmmd.CommandText = strSql;

        //Params
        cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
        cmmd.Connection = cnn;
        cnn.Open();

        //Load datatable.
        rdtPaySick.Load(cmmd.ExecuteReader());
        //No better indicator of not found in this instance so use .count.
        if (rdtPaySick.Rows.Count == 0)
        {
          blnFound = false;
        }
        cnn.Close();
        }
        
      }
      catch (SqlException sex)
      {
        blnFound = false;
        throw sex;
      }
      catch (Exception ex)
      {
        blnFound = false;
        throw ex;
      }

      return blnFound;
    }


    ///<summary> Method delete by FK method for PaySick</summary>
    public bool DeleteByFKPay(int vintFK)
    {
      // False means the parent had no sick pay rows, which is not an error.
      bool blnFound = true;
      string strSql = "";
      string strHrsDBConString = "";
  
      try        
      {
        //Get connection string
        clsConnection clsConnection = new clsConnection();
        blnFound = clsConnection.GetConnectionString(ref strHrsDBConString);

        //Open connection
        using (SqlConnection cnn = new SqlConnection(strHrsDBConString))
        {

        SqlCommand cmmd = new SqlCommand();
        cmmd.CommandType = CommandType.StoredProcedure;
        //Stored Proc name
        strSql = "spDeleteByFKForPaySickByPay";
        cmmd.CommandText = strSql;

        //Params
        cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
        cmmd.Connection = cnn;
        cnn.Open();
        int intNoRowChanged = cmmd.ExecuteNonQuery();
        if (intNoRowChanged == 0)
        {
          blnFound = false;
        }
        cnn.Close();
        }
        
      }
      catch (SqlException sex)
      {
        blnFound = false;
        throw sex;
      }
      catch (Exception ex)
      {
        blnFound = false;
        throw ex;
      }

      return blnFound;
    }
    
  }
  #endregion
}
