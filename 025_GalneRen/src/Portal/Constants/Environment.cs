/*
 * Deployment environment names; code importing both System and this namespace must qualify
 * Environment, or the name is ambiguous.
 */
using System;

namespace GalneRen.Portal.Constants
{
     public class Environment
     {
          public const string strEnviromentNotSet = "";
          public const string strLocal = "Localhost";
          public const string strTesting = "Testing";
          public const string strStaging = "Staging";
          public const string strProduction = "Production";
     }
}
