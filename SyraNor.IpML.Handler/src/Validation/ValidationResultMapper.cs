/*
 * Copies a quote's input and output validation messages into an IpML document as header messages,
 * then sets the document's header status. WriteValidationResults drives the flow.
 * MapValidationMessages converts each message, mapping its severity through GetIpmlMessageType,
 * and appends it to one shared list unless an exact duplicate is already there. The list is added
 * to the document, and the status is then worked out from the two results' validity and the types
 * of the collected messages.
 */
using System.Collections.Generic;
using SyraNor.IpML.Constants;
using SyraNor.IpML.Domain;
using SyraNor.IpML.Handler.Extension;
using SyraNor.IpML.Handler.Utility;
using SyraNor.Quotes.QuariNia.Interfaces;
using SyraNor.Quotes.QuariNia.Validation;
using ErrorSeverity = SyraNor.Quotes.QuariNia.Validation.ErrorSeverity;

namespace SyraNor.IpML.Handler.Validation
{
    internal static class ValidationResultMapper
    {
      /// <summary>
      /// Writes validation results
      /// </summary>
      public static void WriteValidationResults(this IQuote quote, Domain.IpML ipml)
      {
      // map validation messages to ipml
      var ipmlMessages = new List<HeaderMessage>();
      // Input messages are mapped first, so when an output message duplicates one of them, the
      // input copy is the one kept.
      MapValidationMessages(quote.InputValidationResult, ipmlMessages);
      MapValidationMessages(quote.OutputValidationResult, ipmlMessages);
      IpMLUtils.AddMessages(ipml, ipmlMessages, true);

      // A missing result counts as passing; only a result that is present and invalid forces Error
      // here.
      var quoteValidationPassed = ((quote.InputValidationResult == null || quote.InputValidationResult.IsValid) &&
              (quote.OutputValidationResult == null || quote.OutputValidationResult.IsValid));

      var messagesAdded = (ipmlMessages.Count > 0);

      // Stays at the type's default value when validation passed and no collected message is
      // error- or warning-typed.
      var headerStatus = new ST_HeaderStatus();
      if (!quoteValidationPassed)
      {
        headerStatus = ST_HeaderStatus.Error;
      }
      else if (messagesAdded)
      {
        // The first error-typed message sets Error and ends the scan; a warning-typed message sets
        // Warning, which a later error can still override. For example, messages [warning, error]
        // give Error.
        foreach (var ipmlMsg in ipmlMessages)
        {
          if (ST_HeaderStatus.Error.NameIs(ipmlMsg.type))
          {
            headerStatus = ST_HeaderStatus.Error;
            break;
          }
          if (ST_HeaderStatus.Warning.NameIs(ipmlMsg.type)) headerStatus = ST_HeaderStatus.Warning;
        }
      }

      IpMLUtils.SetHeaderStatus(ipml, headerStatus);
      }

      private static void MapValidationMessages(ValidationResult vResult, List<HeaderMessage> ipmlMessages)
      {
            if (vResult != null && vResult.Messages != null)
            {
                foreach (var vMessage in vResult.Messages)
                {
                    var ipmlMessage = new HeaderMessage();
                    ipmlMessage.code = vMessage.Code.ToString();
                    ipmlMessage.displayText = vMessage.DisplayText;
                    ipmlMessage.message = vMessage.DisplayText;
                    ipmlMessage.relatesTo = vMessage.RelatesTo;
                    ipmlMessage.type = GetIpmlMessageType(vMessage.Severity).EnumName();
                    // Added only if no message already in the list matches on all five fields,
                    // which also removes duplicates across the input and output passes.
                    if (ipmlMessages.FindIndex(msg => msg.code == ipmlMessage.code
                                                      && msg.displayText == ipmlMessage.displayText
                                                      && msg.message == ipmlMessage.message
                                                      && msg.relatesTo == ipmlMessage.relatesTo
                                                      && msg.type == ipmlMessage.type) < 0)
                        ipmlMessages.Add(ipmlMessage);
                }
            }
      }

      private static ST_HeaderMessageType GetIpmlMessageType(ErrorSeverity domainMessageType)
      {
            var type = new ST_HeaderMessageType();

            // Severities not listed below leave the type at its default value.
            switch (domainMessageType)
            {
                case ErrorSeverity.Error:
                    type = ST_HeaderMessageType.error;
                    break;
                // Information severity is reported as the request message type.
                case ErrorSeverity.Information:
                    type = ST_HeaderMessageType.request;
                    break;
                case ErrorSeverity.Warning:
                    type = ST_HeaderMessageType.warning;
                    break;
                case ErrorSeverity.HardWarning:
                    type = ST_HeaderMessageType.serverWarning;
                    break;
            }

            return type;
        }
    }
}
