// The pages' shared script: the values of their own url's query, and the page that their posted request urls go to

var ValidatePageUrl = "../AjaxRequest.aspx";

function GetQueryString(name) {
    var match = new RegExp("[?&]" + name + "=([^&#]*)", "i").exec(window.location.search);
    return match == null ? null : decodeURIComponent(match[1].replace(/\+/g, " "));
}
