/*
 * Checks lists of clsBLLMessage objects for fixed phrases in their MessageDescription text, and
 * maps a set of honorific titles onto a short list of plain titles. The four message checks follow
 * one pattern. Any decides the boolean, then FirstOrDefault with the same predicate picks the text
 * to report. So the ref argument is written only when a match exists; otherwise it keeps whatever
 * the caller passed in. The class holds no state, so its methods can be called in any order.
 */
using BRASAVEL;
using System;
using System.Collections.Generic;
using System.Linq;
 
namespace NorteTor.NEST.clsNestHelper
{
    public class clsMethods
    {
        /// <summary>
        /// Matching is a case-sensitive ordinal substring test, so a description containing the
        /// phrase anywhere counts. When several elements match, the earliest one in the list
        /// supplies strResponseDetail. A null list, or a null MessageDescription on any element
        /// reached before a match, throws, and the catch hands that exception on to the caller.
        /// </summary>
        public bool IsMessageListPendingResponse(List<clsBLLMessage> vlsBLLError, ref string strResponseDetail)
        {
            bool blnIsMsgListPendingResponse = false;
            try
            {
                if (vlsBLLError.Any(str => str.MessageDescription.Contains("Expected response time is")))
                {
                    blnIsMsgListPendingResponse = true;
                    // FirstOrDefault cannot return null here because Any has just confirmed a
                    // match with the identical predicate.
                    strResponseDetail = vlsBLLError.FirstOrDefault(str => str.MessageDescription.Contains("Expected response time is")).MessageDescription;
                }
                else
                {
                    blnIsMsgListPendingResponse = false;
                }
                return blnIsMsgListPendingResponse;
            }
            catch (Exception ex)
            {
                throw (ex);
            }
        }

        /// <summary>
        /// Same shape as IsMessageListPendingResponse but keyed on a different phrase. A list
        /// holding both phrases makes both methods return true, each writing its own matching text.
        /// </summary>
        public bool IsMessageListWaitingForCompletionTime(List<clsBLLMessage> vlsBLLError, ref string strResponseDetail)
        {
            bool blnIsMsgListPendingResponse = false;
            try
            {
                if (vlsBLLError.Any(str => str.MessageDescription.Contains("Waiting for expected completion time")))
                {
                    blnIsMsgListPendingResponse = true;
                    strResponseDetail = vlsBLLError.FirstOrDefault(str => str.MessageDescription.Contains("Waiting for expected completion time")).MessageDescription;
                }
                else
                {
                    blnIsMsgListPendingResponse = false;
                }
                return blnIsMsgListPendingResponse;
            }
            catch (Exception ex)
            {
                throw (ex);
            }
        }

        public bool IsCeasedContributionsEmpty(List<clsBLLMessage> vlsBLLError, ref string strResponseDetail)
        {
            bool blnIsCeasedContibutionsEmpty = false;
            try
            {
                if (vlsBLLError.Any(str => str.MessageDescription.Contains("There are no pension ceased notices within the current period")))
                {
                    blnIsCeasedContibutionsEmpty = true;
                    strResponseDetail = vlsBLLError.FirstOrDefault(str => str.MessageDescription.Contains("There are no pension ceased notices within the current period")).MessageDescription;
                }
                else
                {
                    blnIsCeasedContibutionsEmpty = false;
                }
                return blnIsCeasedContibutionsEmpty;
            }
            catch (Exception ex)
            {
                throw (ex);
            }
        }

        public bool IsOptOutEmpty(List<clsBLLMessage> vlsBLLError, ref string strResponseDetail)
        {
            bool blnIsOptOutEmpty = false;
            try
            {
                if (vlsBLLError.Any(str => str.MessageDescription.Contains("There are no pension ceased notices within the current period")))
                {
                    blnIsOptOutEmpty = true;
                    strResponseDetail = vlsBLLError.FirstOrDefault(str => str.MessageDescription.Contains("There are no pension ceased notices within the current period")).MessageDescription;
                }
                else
                {
                    blnIsOptOutEmpty = false;
                }
                return blnIsOptOutEmpty;
            }
            catch (Exception ex)
            {
                throw (ex);
            }
        }

        /// <summary>
        /// The match is exact and case-sensitive. Sir, Lord, Prince, Earl, Duke, Prof, Rev,
        /// Rt.Hon., Cllr and (None) become Mr, and Duchess, Dame, Princess, Lady and Madam become
        /// Ms. Anything else, including different casing such as "sir", is copied through
        /// unchanged, and a null title yields null. For example, "Dame" gives "Ms" and "Dr" gives
        /// "Dr". The return value is always true, so the result is carried only in strNESTTitle.
        /// </summary>
        public bool ConvertTALMEVIKTitleToNESTTitle(string strTALMEVIKTitle, ref string strNESTTitle)
        {
            switch (strTALMEVIKTitle)
            {
                case "Sir":
                    strNESTTitle = "Mr";
                    break;
                case "Lord":
                    strNESTTitle = "Mr";
                    break;
                case "Prince":
                    strNESTTitle = "Mr";
                    break;
                case "Earl":
                    strNESTTitle = "Mr";
                    break;
                case "Duke":
                    strNESTTitle = "Mr";
                    break;
                case "Duchess":
                    strNESTTitle = "Ms";
                    break;
                case "Dame":
                    strNESTTitle = "Ms";
                    break;
                case "Princess":
                    strNESTTitle = "Ms";
                    break;
                case "Lady":
                    strNESTTitle = "Ms";
                    break;
                case "Madam":
                    strNESTTitle = "Ms";
                    break;
                case "Prof":
                    strNESTTitle = "Mr";
                    break;
                case "Rev":
                    strNESTTitle = "Mr";
                    break;
                case "Rt.Hon.":
                    strNESTTitle = "Mr";
                    break;
                case "Cllr":
                    strNESTTitle = "Mr";
                    break;
                // The "(None)" placeholder is mapped to Mr rather than passed through, so that
                // literal text never comes out.
                case "(None)":
                    strNESTTitle = "Mr";
                    break;
                default:
                    strNESTTitle = strTALMEVIKTitle;
                    break;
            }
            return true;
        }
    }
}
