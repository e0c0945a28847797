/*
 * Wraps an ActiveX control, identified by its CLSID, as a Windows Forms AxHost so .NET code can
 * host it and call three of its methods. AttachInterfaces caches the control's COM interface in a
 * field. Each wrapper method throws InvalidActiveXStateException until that field is set, then
 * forwards the call and its ref arguments unchanged.
 */
namespace AxMSFlexGridWizard {
    
    
    [System.ComponentModel.DesignTimeVisible(true)]
    [System.Windows.Forms.AxHost.ClsidAttribute("{bec6191b-e6c4-11d1-be7d-c63815000000}")]
    public class AxSubWizard : System.Windows.Forms.AxHost {
        
        /// <summary>
        /// Stays null if GetOcx fails or its result does not implement _SubWizard, because
        /// AttachInterfaces swallows the exception.
        /// </summary>
        private MSFlexGridWizard._SubWizard ocx;
        
        public AxSubWizard() : 
                base("bec6191b-e6c4-11d1-be7d-c63815000000") {
        }
        
        /// <summary>
        /// Because nIndex is passed by ref, the control can write a new value back into the
        /// caller's variable.
        /// </summary>
        public virtual void IncompleteData(ref short nIndex) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IncompleteData", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.IncompleteData(ref nIndex);
        }
        
        public virtual void DisplayError(ref VBA.ErrObject oError) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DisplayError", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DisplayError(ref oError);
        }
        
        public virtual void DoSort() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DoSort", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DoSort();
        }
        
        protected override void AttachInterfaces() {
            try {
                this.ocx = ((MSFlexGridWizard._SubWizard)(this.GetOcx()));
            }
            catch (System.Exception ) {
            }
        }
    }
}
