/*
 * Exception carrying a numeric error code and sub-code alongside its message, so callers can
 * branch on the pair instead of on text; both values are fixed at construction and exposed
 * read-only.
 */
namespace Pridelio.ActivationTool.Exceptions
{
    using System;

    public class ErrorCodeException : Exception
    {
        private readonly int _errorCode;
        private readonly int _errorSubCode;

        public ErrorCodeException(int errorCode, int errorSubCode, string message, Exception innerException) : base(message, innerException)
        {
            _errorCode = errorCode;
            _errorSubCode = errorSubCode;
        }

        /// <summary>
        /// A null message becomes an empty string here; the four-argument constructor passes its
        /// message on unchanged.
        /// </summary>
        public ErrorCodeException(int errorCode, int errorSubCode, string message) : base(message ?? string.Empty)
        {
            _errorCode = errorCode;
            _errorSubCode = errorSubCode;
        }

        public ErrorCodeException(int errorCode, int errorSubCode) : base(string.Empty)
        {
            _errorCode = errorCode;
            _errorSubCode = errorSubCode;
        }

        public int ErrorCode
        {
            get
            {
                return _errorCode;
            }
        }

        public int ErrorSubCode
        {
            get
            {
                return _errorSubCode;
            }
        }
    }
}
