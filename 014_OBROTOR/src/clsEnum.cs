namespace OBROTOR
{
    /// <summary>
    /// This class holds all Enums
    /// </summary>
    public class clsEnum
    {
        /// <summary>
        /// The numbers give the order of severity, with 0 as the most severe. The validators in
        /// this layer report blocking errors as Critical.
        /// </summary>
        public enum enmMessageType: int
        {
            Urgent = 0,
            Critical = 1,
            Warning = 2,
            Information = 3
        }
    }
}
