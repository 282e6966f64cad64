// Keeps Backspace from leaving the page outside the fields that can be typed in
$(document).on('keydown', function (e) {
    if (e.keyCode == 8 && !$(e.target).is('input[type=text]:not([readonly]), textarea:not([readonly])')) {
        e.preventDefault();
    }
});
