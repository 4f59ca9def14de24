/*
 * Checks ExceptionExtensions: GetDetailedMessage joins an exception chain's messages with a given
 * separator, and InitValidationResultFromException copies failure and codes into a
 * ValidationResult.
 */
using Pridelio.ActivationTool.Exceptions;
using Pridelio.ActivationTool.Extensions;
using Pridelio.Shared;
using System;
using Xunit;

namespace PridelioActivationTool.Tests
{
    public class ExceptionExtensionsTests
    {
        [Fact]
        public void GetDetailedMessageJoinsTheInnerMessagesOutermostFirst()
        {
            var ex = new Exception("a", new Exception("b", new Exception("c")));

            // Outer "a", then "b", then innermost "c", each pair split by the separator.
            Assert.Equal("a|b|c", ExceptionExtensions.GetDetailedMessage(ex, "|"));
        }

        [Fact]
        public void InitValidationResultFromExceptionSetsTheMessageOnlyForCode0Subcode1()
        {
            var general = new ValidationResult { Result = true, ErrorMessage = "before" };
            ExceptionExtensions.InitValidationResultFromException(general, new ErrorCodeException(0, 1, "outer", new Exception("inner")));

            var refused = new ValidationResult { Result = true, ErrorMessage = "before" };
            ExceptionExtensions.InitValidationResultFromException(refused, new ErrorCodeException(0, 2, "outer"));

            // Both results turn false whatever they held; only code 0.1 replaces the message,
            // beginning with the outer text and ending with the inner one.
            Assert.False(general.Result);
            Assert.StartsWith("outer", general.ErrorMessage);
            Assert.EndsWith("inner", general.ErrorMessage);
            Assert.False(refused.Result);
            Assert.Equal(2, refused.ErrorSubCode);
            Assert.Equal("before", refused.ErrorMessage);
        }
    }
}
