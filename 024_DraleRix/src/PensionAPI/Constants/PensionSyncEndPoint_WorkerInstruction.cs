/*
 * Worker instruction URL template in live and sandbox forms sharing one path, with three brace
 * tokens to fill: intermediary, destination and employer identifiers.
 */
namespace DraleRix.PensionAPI.Constants
{
    public class PensionSyncEndPoint_WorkerInstruction
    {
        public const string strGET_WORKER_INSTRUCTION = "https://api.pensionsync.com/api/worker_instruction/v2/{IntermediaryId}/destination/{DestinationId}/employerId/{EmployerId}";

        //test endpoint
        public const string strGET_WORKER_INSTRUCTION_TEST = "https://sandboxapi.pensionsync.com/api/worker_instruction/v2/{IntermediaryId}/destination/{DestinationId}/employerId/{EmployerId}";
    }
}
