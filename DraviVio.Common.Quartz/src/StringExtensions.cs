/*
 * Right returns the last iMaxLength characters of a string, or the whole string if it is shorter,
 * and returns an empty string for null input.
 */
namespace DraviVio.Common.Quartz
{
    public static class StringExtensions
    {
        public static string Right(this string sValue, int iMaxLength)
        {
            if (string.IsNullOrEmpty(sValue))
            {
                sValue = string.Empty;
            }
            else if (sValue.Length > iMaxLength)
            {
                sValue = sValue.Substring(sValue.Length - iMaxLength, iMaxLength);
            }

            return sValue;
        }
    }
}
