/*
 * Stand-in for DNA.DLL, the licence library of You Need A Cash Plan.
 *
 * The real library and its licence server can't be had here. This stand-in refuses every
 * licence question: validation, query of an activation code, evaluation, activation,
 * reactivation and sending the password all answer with the error code DNA_REFUSED, and
 * DNA_Error gives the text of that refusal. DNA_Param knows no parameter and gives an empty
 * string. DNA_SetCDMPathName takes the path and answers success. There is no key, setting or
 * mode that grants activation or evaluation.
 *
 * Build: gcc -shared -fPIC -o DNA.DLL DNA.c, placed beside YouNeedACashPlan.exe (start.sh and
 * tests/run do this), where Mono finds it under the name the program declares.
 */

#define DNA_REFUSED 1

static const char refused_text[] =
    "The licence was refused: this is a stand-in for the licence library DNA.DLL, "
    "which grants no activation or evaluation.";
static const char unknown_text[] = "Unknown licence error.";

short DNA_SetCDMPathName(const char *cdm_path_name)
{
    (void)cdm_path_name;
    return 0;
}

short DNA_Validate(const char *product_code)
{
    (void)product_code;
    return DNA_REFUSED;
}

short DNA_Query(const char *product_code, const char *activation_code)
{
    (void)product_code;
    (void)activation_code;
    return DNA_REFUSED;
}

short DNA_EvaluateNow(const char *product_code)
{
    (void)product_code;
    return DNA_REFUSED;
}

short DNA_Activate(const char *product_code, const char *activation_code,
                   const char *password, const char *email)
{
    (void)product_code;
    (void)activation_code;
    (void)password;
    (void)email;
    return DNA_REFUSED;
}

short DNA_Reactivate(const char *product_code, const char *activation_code,
                     const char *old_password, const char *new_password)
{
    (void)product_code;
    (void)activation_code;
    (void)old_password;
    (void)new_password;
    return DNA_REFUSED;
}

short DNA_SendPassword(const char *product_code, const char *activation_code)
{
    (void)product_code;
    (void)activation_code;
    return DNA_REFUSED;
}

/* The text stays owned by the library; callers copy it. */
const char *DNA_Error(short error_code)
{
    if (error_code == DNA_REFUSED)
        return refused_text;
    return unknown_text;
}

const char *DNA_Param(const char *param_name)
{
    (void)param_name;
    return "";
}
