using FaInstruction;
using Xunit;

namespace FaInstruction.Tests
{
    // The instruction link, built from the details set by SetInstructionInfo.
    [Collection("static InstructionUrlHelper")]
    public class InstructionUrlHelperTests
    {
        [Fact]
        public void GetUrl_CarriesAllDetails_EditionAndProductLowerCased()
        {
            InstructionUrlHelper.SetInstructionInfo("5.2", "PRO", "Tok", "AMA");

            Assert.Equal("https://instructions.example/ama.php?id=57&version=5.2&edition=pro&token=Tok&product=ama",
                InstructionUrlHelper.GetUrl(InstructionUrlIds.RelocationOfTheWorkplace));
        }

        [Fact]
        public void GetUrl_LeavesOutOmittedParts_AndALaterCallClearsEarlierOnes()
        {
            InstructionUrlHelper.SetInstructionInfo("5.2", "PRO", "Tok", "AMA");
            InstructionUrlHelper.SetInstructionInfo(token: "abc");

            Assert.Equal("https://instructions.example/ama.php?id=57&token=abc",
                InstructionUrlHelper.GetUrl(InstructionUrlIds.RelocationOfTheWorkplace));
        }
    }
}
