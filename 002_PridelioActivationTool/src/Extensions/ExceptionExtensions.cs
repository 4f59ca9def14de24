/*
 * Turns an ErrorCodeException into a failed validation result, copying its codes and, for one code
 * pair, a message built from the whole exception chain.
 */
using Pridelio.ActivationTool.Exceptions;
using Pridelio.Shared;
using System;

namespace Pridelio.ActivationTool.Extensions
{
    public static class ExceptionExtensions
    {
        #region extension functions

        public static string GetDetailedMessage(Exception ex, string divider)
        {
            string result = ex.Message;
            // Walks each InnerException in turn: for messages A, B, C and divider "; " the result
            // is "A; B; C".
            for (var exception = ex; exception.InnerException != null; exception = exception.InnerException)
            {
                result += divider + exception.InnerException.Message;
            }

            return result;
        }

        public static void InitValidationResultFromException(ValidationResult validationResult, ErrorCodeException ex)
        {
            validationResult.Result = false;
            validationResult.ErrorCode = ex.ErrorCode;
            validationResult.ErrorSubCode = ex.ErrorSubCode;

            if (ex.ErrorCode == 0 &&
                ex.ErrorSubCode == 1)
            {
                // Only code 0 with sub-code 1 gets a message; the HTML divider puts each inner
                // message on its own indented line after a dash, and for other codes ErrorMessage
                // is left untouched.
                validationResult.ErrorMessage = GetDetailedMessage(ex, "<br/>&nbsp;&nbsp;&nbsp;-&nbsp;");
            }
        }

        #endregion extension functions
    }
}
