<div class="container py-3">
	<?php echo Html::page_errors($this); ?>
	<form method="post" action="<?php print_link('account/change_email'); ?>" class="col-md-6 px-0">
		<input type="hidden" name="csrf_token" value="<?php echo Csrf::token(); ?>">
		<div class="form-group">
			<label for="new-email">New email address</label>
			<input type="email" id="new-email" name="email" class="form-control" required value="<?php echo Html::escape(get_value('email', get_active_user(USER_EMAIL_FIELD))); ?>">
		</div>
		<button type="submit" class="btn btn-primary">Change Email</button>
	</form>
</div>
