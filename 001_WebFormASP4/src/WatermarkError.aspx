<%@ Page AutoEventWireup="false" CodeBehind="WatermarkError.aspx.vb" Inherits="WebFormASP4.WatermarkError" %>
<!DOCTYPE html>
<html>
<head><meta charset="utf-8" /><title>画像認証エラー</title></head>
<body>
    <h1>画像認証エラー</h1>
    <p>画像認証に規定回数失敗しました。最初からやり直してください。</p>
    <p><a href="Entry.aspx">入力画面へ戻る</a></p>
</body>
</html>
