/* Stand-in for the fingerprint SDK's native tools library (NBiometricTools), which is not to be had.
 * It holds no logic of its own: each entry point that 001_Tools imports calls the function that the
 * managed stand-in (stubs/Neurotec, NBiometricToolsLibrary.cs) registers for it on first use. */

typedef int (*handle_out_fn)(void **handle);
typedef int (*info_fn)(void *info);
typedef int (*quality_fn)(void *image, int *quality);
typedef int (*classify_fn)(void *classifier, void *image, int *pattern_class, double *confidence);

enum { MODULE_OF, GET_INFO, NFIQ_TYPE_OF, NFIQ_COMPUTE, NFC_TYPE_OF, NFC_CREATE, NFC_CLASSIFY, ENTRY_COUNT };

/* Returned while the managed side has registered nothing (NResult's "not initialized"). */
#define N_E_NOT_INITIALIZED (-3)

static void *entries[ENTRY_COUNT];

int NBiometricToolsStandInRegister(int index, void *function)
{
	if (index < 0 || index >= ENTRY_COUNT)
		return -2;
	entries[index] = function;
	return 0;
}

#define CALL(index, type, ...) (entries[index] ? ((type)entries[index])(__VA_ARGS__) : N_E_NOT_INITIALIZED)

int NBiometricToolsModuleOf(void **hValue) { return CALL(MODULE_OF, handle_out_fn, hValue); }
int NBiometricToolsGetInfo(void *pValue) { return CALL(GET_INFO, info_fn, pValue); }
int NfiqTypeOf(void **hValue) { return CALL(NFIQ_TYPE_OF, handle_out_fn, hValue); }
int NfiqCompute(void *hImage, int *quality) { return CALL(NFIQ_COMPUTE, quality_fn, hImage, quality); }
int NFClassifierTypeOf(void **hValue) { return CALL(NFC_TYPE_OF, handle_out_fn, hValue); }
int NfcCreate(void **hClassifier) { return CALL(NFC_CREATE, handle_out_fn, hClassifier); }
int NfcClassify(void *hClassifier, void *hImage, int *pPatternClass, double *pConfidence)
{
	return CALL(NFC_CLASSIFY, classify_fn, hClassifier, hImage, pPatternClass, pConfidence);
}
