// Stands in for the interfaces of the SubWizard ActiveX control's type library (MSFlexGridWizard)
// and the VBA error object it takes: only what the AxSubWizard wrapper casts to and calls.
namespace MSFlexGridWizard
{
    public interface _SubWizard
    {
        void IncompleteData(ref short nIndex);
        void DisplayError(ref VBA.ErrObject oError);
        void DoSort();
    }
}

namespace VBA
{
    // Only passed through by reference; the wrapper calls none of its members.
    public interface ErrObject
    {
    }
}
