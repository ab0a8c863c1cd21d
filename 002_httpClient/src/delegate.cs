/*
 * Callback signatures for status text and progress bar updates; updateLabel types the extra
 * parameter of one Download overload.
 */
namespace httpClient
{
    // delegate ในกรณ๊ที่มีการ update Label และ Message
    delegate void updateLabel(string StatusBar, string msg);
    delegate void stopProgress();
    delegate void showProgressBar();
    delegate void updateProgress(int val);
    delegate void waitProgress();
    delegate void progressStep(int step);
    delegate void progressSpeed(int speed);
    delegate void hideProgressBar();
}
