/*
 * A custom exception that only passes its message to the base Exception.
 */
using System;

namespace TelreNia
{
    public class UserDefinedException : Exception
    {
        public UserDefinedException(string message) : base(message) { }
    }
}
